' Declares a public address string and port number, and shows a standard open-file dialog that
' returns the picked path only when the user confirms a file that exists.
Option Compare Text
Module ModDemandEcoViewerCommon
    Public G_IP00 As String = "192.168.1.200"
    Public G_PORT00 As Integer = 50000

    ''' <summary>
    ''' Open-file counterpart of DoShowSaveDialog: the chosen path, or "" on cancel.
    ''' </summary>
    Public Function KSPShowOpenDialog(ByVal sDefaultDir As String, ByVal sDefaultFileName As String, ByVal SExtName As String, ByVal sDefaultFilter As String) As String
        Using dlg As New System.Windows.Forms.OpenFileDialog()
            ' The extension is appended to the default name, so "data" with ".txt" proposes
            ' "data.txt"; RestoreDirectory puts the process's current directory back after the
            ' dialog closes.
            dlg.FileName = sDefaultFileName & SExtName
            dlg.InitialDirectory = sDefaultDir
            dlg.Filter = sDefaultFilter
            dlg.RestoreDirectory = True
            dlg.CheckFileExists = True
            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Return dlg.FileName
            End If
        End Using
        Return ""
    End Function


End Module
