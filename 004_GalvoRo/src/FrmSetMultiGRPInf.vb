Option Strict Off
Option Explicit On
''' <summary>
''' Locations 1..GC_FOLDERNO_MAX (IP address, port, name in FOLDER.INI) and the current one
''' (0 = the main location).
''' </summary>
Public Class FrmSetMultiGRPInf
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Slot i holds the controls of location i; slot 0 stays unused.
    ''' </summary>
    Private Loc_txtIP(10) As TextBox
    Private Loc_txtPort(10) As TextBox
    Private Loc_txtName(10) As TextBox

    Public Sub New()
        ' One row more than there are locations, because row 0 holds the current-group combo box.
        DoInitSimpleForm(Me, "マルチＧＲＰ設定", GC_FOLDERNO_MAX + 1)
        Dim cmbCurrent As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 80, .Location = New Point(170, 8)}
        Me.Controls.Add(New Label With {.Text = "現在のＧＲＰ", .AutoSize = True, .Location = New Point(12, 12)})
        Me.Controls.Add(cmbCurrent)
        ' "00" goes first so a combo index equals its group number, which lets SelectedIndex be
        ' set from and read back into G_CurrentFolderNo directly.
        cmbCurrent.Items.Add("00")
        For i As Integer = 1 To GC_FOLDERNO_MAX
            cmbCurrent.Items.Add(i.ToString("00"))
            Loc_txtName(i) = DoAddField(Me, i, i.ToString("00"), G_FolderLocName(i))
            Loc_txtName(i).Width = 110
            ' The IP and port boxes share the name box's row, each placed 4 pixels right of the
            ' box before it.
            Loc_txtIP(i) = New TextBox With {.Text = G_FolderIPADR(i), .Width = 100, .Location = New Point(Loc_txtName(i).Right + 4, Loc_txtName(i).Top)}
            Loc_txtPort(i) = New TextBox With {.Text = G_FolderPORT(i).ToString, .Width = 50, .Location = New Point(Loc_txtIP(i).Right + 4, Loc_txtName(i).Top)}
            Me.Controls.Add(Loc_txtIP(i))
            Me.Controls.Add(Loc_txtPort(i))
        Next
        cmbCurrent.SelectedIndex = G_CurrentFolderNo
        DoAddOKCancel(Me, GC_FOLDERNO_MAX + 1, Sub()
                                                   For i As Integer = 1 To GC_FOLDERNO_MAX
                                                       G_FolderLocName(i) = Loc_txtName(i).Text.Trim
                                                       G_FolderIPADR(i) = Loc_txtIP(i).Text.Trim
                                                       ' Val reads leading digits: "8080" gives 8080, while
                                                       ' empty or non-numeric text gives 0.
                                                       G_FolderPORT(i) = Val(Loc_txtPort(i).Text)
                                                   Next
                                                   G_CurrentFolderNo = cmbCurrent.SelectedIndex
                                                   ' Save first and re-read the current group next. The
                                                   ' parent folder comes last because
                                                   ' DoDataPath_SetParentFolder chooses it by
                                                   ' G_CurrentGRPNo.
                                                   DoDataPath_SaveInf()
                                                   DoDataPath_ReadInf_CurrentGRP()
                                                   DoDataPath_SetParentFolder()
                                               End Sub)
    End Sub
End Class
