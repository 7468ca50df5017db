' Edits the category names numbered 1 to 99 held in G_BunruiName. Selecting a list row fills the
' number and name boxes. Button1 stores the typed name and Button2 stores an empty one, each
' passing the number to DoSetBunrui and rebuilding the list, which returns the selection to row 0
' and clears the boxes.
Option Compare Text
Imports System.Windows.Forms

Public Class FrmMasBunrui

  Private Sub FrmMasBunrui_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    Me.Icon = G_MyIcon
    Me.BackColor = G_bBackColoer
    Me.Label1.ForeColor = G_bForeColor
    Me.lblGno.ForeColor = G_bForeColor
    Call DoSwitchingLanguage()
    Call DoInitList()
  End Sub

  Private Sub DoInitList()
    LstBunrui.Items.Clear()
    LstBunrui.Items.Add("新規登録..")

    ' Row index equals category number because row 0 is the new-entry row; category 7 shows as
    ' "07:" plus its name.
    For i As Integer = 1 To 99
      LstBunrui.Items.Add(Format(i, "00") & ":" & G_BunruiName(i))
    Next
    LstBunrui.SelectedIndex = 0
  End Sub

  Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
    Dim BunruiNo As Integer
    Dim BunruiName As String

    ' Val reads only leading digits, so "12abc" gives 12 and text with no digits gives 0, which
    ' the range check rejects.
    BunruiNo = Val(txtBunruiNo.Text)
    BunruiName = Trim$(txtBunruiName.Text)
    If BunruiNo > 99 Or BunruiNo < 1 Then
      MsgBox("分類番号は１～９９までの数値を入力してください", MsgBoxStyle.Exclamation, Me.Text)
      Exit Sub
    End If

    If BunruiName = "" Then
      MsgBox("分類名を入力してください", MsgBoxStyle.Exclamation, Me.Text)
      Exit Sub
    End If
    G_BunruiName(BunruiNo) = BunruiName
    Call DoSetBunrui(BunruiNo)
    Call DoInitList()
  End Sub

  Private Sub LstBunrui_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles LstBunrui.SelectedIndexChanged
    Dim No As Integer
    If LstBunrui.SelectedIndex = 0 Then
      txtBunruiNo.Text = ""
      txtBunruiName.Text = ""
      Exit Sub
    End If
    ' The zero-padded prefix gives the number, so "07:..." yields 7.
    No = Val(Mid$(CStr(LstBunrui.SelectedItem), 1, 2))
    txtBunruiNo.Text = Format(No, "")
    txtBunruiName.Text = G_BunruiName(No)
  End Sub

  Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
    Dim BunruiNo As Integer
    Dim BunruiName As String

    BunruiNo = Val(txtBunruiNo.Text)
    BunruiName = ""
    If BunruiNo > 99 Or BunruiNo < 1 Then
      MsgBox("分類番号は１～９９までの数値を入力してください", MsgBoxStyle.Exclamation, Me.Text)
      Exit Sub
    End If

    G_BunruiName(BunruiNo) = BunruiName
    Call DoSetBunrui(BunruiNo)
    Call DoInitList()
  End Sub

  Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
    Me.Close()
  End Sub
  Private Sub DoSwitchingLanguage()
    If G_Language = 0 Then Return '日本語

  End Sub

End Class
