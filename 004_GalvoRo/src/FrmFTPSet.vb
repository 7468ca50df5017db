Option Strict Off
Option Explicit On
''' <summary>
''' FTP settings: server, user, password and folder (DemandWatch.ini [FTP]).
''' </summary>
Public Class FrmFTPSet
    Inherits System.Windows.Forms.Form

    Public Sub New()
        DoInitSimpleForm(Me, "FTP基本設定", 4)
        Dim txtHost As TextBox = DoAddField(Me, 0, "FTPサーバー", G_FTPHost)
        Dim txtUser As TextBox = DoAddField(Me, 1, "ユーザー", G_FTPUser)
        Dim txtPass As TextBox = DoAddField(Me, 2, "パスワード", G_FTPPassword, True)
        Dim txtDir As TextBox = DoAddField(Me, 3, "フォルダー", G_FTPDir)
        DoAddOKCancel(Me, 4, Sub()
                                 G_FTPHost = txtHost.Text.Trim
                                 G_FTPUser = txtUser.Text.Trim
                                 G_FTPPassword = txtPass.Text
                                 G_FTPDir = txtDir.Text.Trim
                                 DoSaveFTP()
                             End Sub)
    End Sub
End Class
