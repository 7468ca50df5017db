' Runs the program's start-up sequence from the application Startup event: it resolves the
' executable's folder, reads the current data-path group, lets the user pick a group when several
' exist, then runs initialisation and loads current data; the other application events do nothing.
Imports Microsoft

Namespace My
    Partial Friend Class MyApplication

        ' 注意: 下で使用できるイベント名:
        '   Startup、Shutdown、UnhandledException、StartupNextInstance、NetworkAvailabilityChanged

        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged

        End Sub

        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown

        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup

            G_MyPath = KSPMyAppDir()
            DoDataPath_ReadInf_CurrentGRP()
            '保存データパス確認
            If G_FolderInfNum > 1 Then
                ' The group dialog is modal, so the initialisation below starts only after it
                ' closes, and it appears only when G_FolderInfNum exceeds one.
                Dim obj As New FrmSelectGRP
                obj.ShowDialog()
                obj.Dispose()
            End If


            DoMainPreInit()  '初期設定

            DoDoEvents()
            DoMainInitEco(My.Resources.icoEcoNew)    '初期設定
            DoInitMasBunrui()
            DoReadSeigyoTimeADJUST()

            DoECReadNowData()    'データの読み込み

        End Sub

        Private Sub MyApplication_StartupNextInstance(sender As Object, e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance

        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

        End Sub

    End Class

End Namespace
