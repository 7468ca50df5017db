' Shows a modal message dialog and supplies its localized texts, passing every value through
' module-level globals rather than parameters. DoDispMessageBox fills the button-type and message
' globals, runs FrmMessageBox modally, and returns whatever the result global holds once the
' dialog closes. DoRetMsgBoxMessage chooses the Japanese or English table from G_Language and maps
' a message number to its text.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System

Module ModMessageBox
    ''' <summary>
    ''' Button-set codes stored in G_MSGBOX_Type for the dialog to read: 1 gives OK only, and 2
    ''' gives OK and No.
    ''' </summary>
    Public Const GC_MSGBOX_OKONLY = 1
    Public Const GC_MSGBOX_OKNO = 2
    Public G_MSGBOX_Type As Integer = GC_MSGBOX_OKONLY   ' 1:OK 2:OK or NO

    ''' <summary>
    ''' These are the message numbers DoRetMsgBoxMessage accepts; any other number falls through to
    ''' the NONE text of the chosen language.
    ''' </summary>
    Public Const GC_MSGBOX_MSGNO01 = 1
    Public Const GC_MSGBOX_MSGNO02 = 2
    Public Const GC_MSGBOX_MSGNO03 = 3

    Private Loc_MSG_JP_NONE As String = ""
    Private Loc_MSG_JP_01 As String = "ロケーション選択が変わりました。" & vbCrLf & _
                                    "接続状態を「切断」にしてから再び「接続」" & vbCrLf & _
                                    "にしてください。"
    Private Loc_MSG_JP_02 As String = ""
    Private Loc_MSG_JP_03 As String = ""

    Private Loc_MSG_EN_NONE As String = ""
    Private Loc_MSG_EN_01 As String = "Location selection has changed." & vbCrLf & _
                                    "Please change the connection status to 'Disconnect'" & vbCrLf & _
                                    "and then 'Connect' again"
    Private Loc_MSG_EN_02 As String = ""
    Private Loc_MSG_EN_03 As String = ""

Public Function DoDispMessageBox(ByVal intFlag As Integer, _
                                 ByVal sMsg As String) As Integer

    ' The result is cleared before the dialog opens, so 0 comes back unless something sets it
    ' while the dialog runs.
    G_IF_SUBFORMRESULT = 0
    G_MSGBOX_Type = intFlag
    G_IF_Msg = sMsg
    Dim MSGFrm As New FrmMessageBox
    MSGFrm.ShowDialog()
    ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
    MSGFrm.Dispose()
    MSGFrm = Nothing
    DoDispMessageBox = G_IF_SUBFORMRESULT

End Function

Public Function DoRetMsgBoxMessage(ByVal intMSGNO As Integer) As String

    ' A G_Language of 0 selects Japanese, and every other value gives English.
    If G_Language = 0 Then
        ' Japanese
        DoRetMsgBoxMessage = DoRetMsgBoxMessage_JP(intMSGNO)
    Else
        ' English
        DoRetMsgBoxMessage = DoRetMsgBoxMessage_EN(intMSGNO)
    End If

End Function

Private Function DoRetMsgBoxMessage_JP(ByVal intMSGNO As Integer) As String

    Select Case intMSGNO
        Case GC_MSGBOX_MSGNO01
            DoRetMsgBoxMessage_JP = Loc_MSG_JP_01
            Exit Function
        Case GC_MSGBOX_MSGNO02
            DoRetMsgBoxMessage_JP = Loc_MSG_JP_02
            Exit Function
        Case GC_MSGBOX_MSGNO03
            DoRetMsgBoxMessage_JP = Loc_MSG_JP_03
            Exit Function
    End Select
    DoRetMsgBoxMessage_JP = Loc_MSG_JP_NONE

End Function

Private Function DoRetMsgBoxMessage_EN(ByVal intMSGNO As Integer) As String

    Select Case intMSGNO
        Case GC_MSGBOX_MSGNO01
            DoRetMsgBoxMessage_EN = Loc_MSG_EN_01
            Exit Function
        Case GC_MSGBOX_MSGNO02
            DoRetMsgBoxMessage_EN = Loc_MSG_EN_02
            Exit Function
        Case GC_MSGBOX_MSGNO03
            DoRetMsgBoxMessage_EN = Loc_MSG_EN_03
            Exit Function
    End Select
    DoRetMsgBoxMessage_EN = Loc_MSG_EN_NONE

End Function

End Module
