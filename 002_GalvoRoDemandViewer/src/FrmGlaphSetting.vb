''' <summary>
''' Lets the user choose the viewer's graph colors and graph style, keeping them in shared global
''' settings. Load shows the current globals: theme colors on the form, one swatch label per color,
''' and the radio buttons for the graph style. Each color button opens the same ColorDialog with the
''' current value. On OK it updates the global, the swatch and the stored setting under its own key.
''' The line/bar choice changes G_LineBar at once but is written to storage only when BtnExit closes
''' the form.
''' </summary>
Public Class FrmGlaphSetting
    Private Sub FrmGlaphSetting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Theme colors come from the shared globals, and the foreground is set on each label and
        ' the group box one by one.
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.ForeColor = G_bForeColor
        Label1.ForeColor = G_bForeColor
        Label2.ForeColor = G_bForeColor
        Label3.ForeColor = G_bForeColor
        Label4.ForeColor = G_bForeColor
        Label5.ForeColor = G_bForeColor
        Label6.ForeColor = G_bForeColor
        Label7.ForeColor = G_bForeColor
        Label8.ForeColor = G_bForeColor
        Label9.ForeColor = G_bForeColor
        GroupBox2.ForeColor = G_bForeColor

        ' Each swatch label previews one setting through its BackColor, including the foreground
        ' color in lblColoer7.
        lblColoer1.BackColor = G_bBackColoer
        lblColoer2.BackColor = G_bGlaphBackColoer
        lblColoer3.BackColor = G_bBarColoer
        lblColoer4.BackColor = G_bBarColoer2
        lblColoer5.BackColor = G_bKijunBarColoer
        lblColoer6.BackColor = G_bStringColoer
        lblColoer7.BackColor = G_bForeColor
        ' G_LineBar 0 selects the line option; any other value, not just 1, selects the bar
        ' option.
        If G_LineBar = 0 Then
            rbLine.Checked = True
            rbBar.Checked = False
        Else
            rbLine.Checked = False
            rbBar.Checked = True
        End If

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Seeding the dialog with the current color means Cancel changes nothing. Only R, G and B
        ' are saved, so alpha is not stored. Buttons 2 to 7 repeat this pattern with their own
        ' global, swatch and key.
        ColorDialog1.Color = G_bBackColoer
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            G_bBackColoer = ColorDialog1.Color
            lblColoer1.BackColor = G_bBackColoer
            DoSetIniColoer("BackColoer", G_bBackColoer.R, G_bBackColoer.G, G_bBackColoer.B)
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ColorDialog1.Color = G_bGlaphBackColoer
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            G_bGlaphBackColoer = ColorDialog1.Color
            lblColoer2.BackColor = G_bGlaphBackColoer
            DoSetIniColoer("GlaphBackColoer", G_bGlaphBackColoer.R, G_bGlaphBackColoer.G, G_bGlaphBackColoer.B)
        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ColorDialog1.Color = G_bBarColoer
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            G_bBarColoer = ColorDialog1.Color
            lblColoer3.BackColor = G_bBarColoer
            DoSetIniColoer("BarColoer", G_bBarColoer.R, G_bBarColoer.G, G_bBarColoer.B)
        End If
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ColorDialog1.Color = G_bBarColoer2
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            G_bBarColoer2 = ColorDialog1.Color
            lblColoer4.BackColor = G_bBarColoer2
            DoSetIniColoer("BarColoer2", G_bBarColoer2.R, G_bBarColoer2.G, G_bBarColoer2.B)
        End If
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ColorDialog1.Color = G_bKijunBarColoer
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            G_bKijunBarColoer = ColorDialog1.Color
            lblColoer5.BackColor = G_bKijunBarColoer
            DoSetIniColoer("KijunBarColoer", G_bKijunBarColoer.R, G_bKijunBarColoer.G, G_bKijunBarColoer.B)
        End If
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ColorDialog1.Color = G_bStringColoer
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            G_bStringColoer = ColorDialog1.Color
            lblColoer6.BackColor = G_bStringColoer
            DoSetIniColoer("StringColoer", G_bStringColoer.R, G_bStringColoer.G, G_bStringColoer.B)

        End If
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        ColorDialog1.Color = G_bForeColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            G_bForeColor = ColorDialog1.Color
            lblColoer7.BackColor = G_bForeColor
            ' Only the global and the swatch change here; this form's labels keep the foreground
            ' they got in Load.
            DoSetIniColoer("ForeColor", G_bForeColor.R, G_bForeColor.G, G_bForeColor.B)
        End If
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        ' Colors are saved at each pick, but the graph type is saved only here, so closing the
        ' form another way leaves G_LineBar changed in memory but not stored.
        DoSetIniDMDGraphType(G_LineBar)
        Me.Close()
    End Sub

    Private Sub rbBar_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbBar.CheckedChanged
        ' Runs on any change to rbBar's Checked state, including the assignments in Load, and sets
        ' the value without reading Checked.
        G_LineBar = 1
    End Sub

    Private Sub rbLine_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbLine.CheckedChanged
        ' Runs on any change to rbLine's Checked state and sets 0 without reading Checked.
        G_LineBar = 0

    End Sub
End Class
