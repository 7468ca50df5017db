Option Compare Text

Public NotInheritable Class FrmSplashScreenEcoNew
    Private Sub FrmSplashScreenEcoNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        'アプリケーションタイトル設定
        '
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' With an empty title, the assembly name is used instead.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        '
        'バージョン情報ラベル書式設定
        '
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major.ToString, My.Application.Info.Version.Minor.ToString, My.Application.Info.Version.Build.ToString)
        ' The label ends up with this fixed text, which replaces the assembly-version text
        ' formatted above.
        G_ECO_Version = " Ver."
        G_ECO_Version += "1.5.0"
        Version.Text = G_ECO_Version
        '
        '著作権情報表示を消す
        '
        Copyright.Text = ""

        Me.Timer1.Interval = 10
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim intSYS_SYS_READ As Integer
        intSYS_SYS_READ = G_SYS_SYS_READ

        ' Any other value leaves the timer running, so polling goes on indefinitely.
        If intSYS_SYS_READ = 1 Then
            Me.Timer1.Enabled = False

            Copyright.Text = G_CopyrightText2
        End If
    End Sub
End Class
