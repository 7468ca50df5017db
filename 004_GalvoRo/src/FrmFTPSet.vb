Option Strict Off
Option Explicit On
''' <summary>
''' FTP settings: server, port, user, password, folder and the daily upload time (ModFTP).
''' </summary>
Public Class FrmFTPSet
    Inherits System.Windows.Forms.Form

    Public Sub New()
        DoInitSimpleForm(Me, "FTP基本設定", 6)
        Dim txtHost As TextBox = DoAddField(Me, 0, "FTPサーバー", G_FTPHost)
        Dim txtPort As TextBox = DoAddField(Me, 1, "ポート", G_FTPPort.ToString)
        Dim txtUser As TextBox = DoAddField(Me, 2, "ユーザー", G_FTPUser)
        Dim txtPass As TextBox = DoAddField(Me, 3, "パスワード", G_FTPPassword, True)
        Dim txtDir As TextBox = DoAddField(Me, 4, "フォルダー", G_FTPDir)
        ' The time is shown with two digits each, so hour 7 and minute 5 give "07:05".
        Dim txtTime As TextBox = DoAddField(Me, 5, "送信時刻(時:分)", G_FTPHour.ToString("00") & ":" & G_FTPMinute.ToString("00"))
        ' The globals are updated first, and DoSaveFTP then saves them.
        DoAddOKCancel(Me, 6, Sub()
                                 G_FTPHost = txtHost.Text.Trim
                                 ' Val reads the leading number, so "21x" gives 21, and empty or
                                 ' non-numeric text gives 0.
                                 G_FTPPort = Val(txtPort.Text)
                                 G_FTPUser = txtUser.Text.Trim
                                 ' The password is not trimmed, so leading and trailing spaces are
                                 ' kept.
                                 G_FTPPassword = txtPass.Text
                                 G_FTPDir = txtDir.Text.Trim
                                 ' Appending ":" guarantees at least two parts. "9" splits into
                                 ' "9" and "", which gives hour 9 and minute 0.
                                 Dim sTime As String() = (txtTime.Text & ":").Split(":"c)
                                 G_FTPHour = Val(sTime(0))
                                 G_FTPMinute = Val(sTime(1))
                                 DoSaveFTP()
                             End Sub)
    End Sub
End Class
