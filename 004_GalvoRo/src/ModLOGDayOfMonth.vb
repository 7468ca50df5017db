' Keeps a rolling log of up to 31 files in the startup folder, one per day of the month, so each
' file is reused every month. The first line of each file holds the date the file belongs to.
' Loc_FormerLogdate is shared by DoLog1_DayOfMonth and DoNewLog, so the header check runs only
' when the date changes within the process. After that check, each message is appended with a
' timestamp.
Option Explicit On
Imports System.Text
Imports GalvoRo.Logging

Module ModLOGDayOfMonth

    ''' <summary>
    ''' Holds the last date DoNewLog handled, in yyyy/MM/dd form. It starts empty so that the first
    ''' log call always runs the header check.
    ''' </summary>
    Private Loc_FormerLogdate As String = ""

    Public Sub DoLog1_DayOfMonth(ByVal sMsg As String)
        '-----------------------------------------------------
        '   毎回呼ばれる。日付が変わった時は
        '   DoNewLogで新しい日のログを開始する
        '-----------------------------------------------------
        Dim sTodayCrnt As String = Today.ToString("yyyy/MM/dd")
        If sTodayCrnt <> Loc_FormerLogdate Then
            ' Runs once per new date. It restarts this day's file if the file still holds an older
            ' month's log.
            DoNewLog(sTodayCrnt)
        End If

        Dim sLogFullNm As String = DoRetFileName_DayOfMonth(sTodayCrnt)

        Dim dt As DateTime = DateTime.Now
        Dim sLocMsg As String = dt.ToString("yyyy/MM/dd (ddd) HH:mm:ss")
        ' Appending creates the file if it is missing, so a message is written even if DoNewLog
        ' has not run.
        DoWrite1Msg_Add(sLogFullNm, sLocMsg & ": " & sMsg)

    End Sub

    ''' <summary>
    ''' 最初のログ出力に指定の年月日を入れる
    ''' </summary>
    ''' <param name="sToday"></param>
    ''' <remarks></remarks>
    Private Sub DoNewLog(ByVal sToday As String)
        ' Guards against a repeat call for the same date, which would otherwise re-read the file
        ' for nothing.
        If Loc_FormerLogdate = sToday Then
            Exit Sub
        End If

        Loc_FormerLogdate = sToday

        Dim sLogFullNm As String = DoRetFileName_DayOfMonth(sToday)
        ''
        ''  今日の月日名称でログファイルがあるか？
        ''
        Dim sMsg As String = ""
        Dim nRet As Integer = DoRead1Msg(sLogFullNm, sMsg)
        ' A result of 1 means a first line was read. A result of 0 means the file is empty, and -1
        ' means it is missing or unreadable. Both of those cases write a fresh header.
        If nRet = 1 Then
            ''
            ''  今日の日名称のログファイルが存在して
            ''      最初の行が今日の日付でなければ新規書き込み
            ''
            If sToday <> sMsg Then
                ' Opening with append False truncates the file, so the old month's entries for
                ' this day number are discarded.
                DoWrite1Msg_New(sLogFullNm, sToday)
            End If
        Else
            DoWrite1Msg_New(sLogFullNm, sToday)
        End If
    End Sub

    ''' <summary>
    ''' ログの最初の行をリード
    ''' </summary>
    ''' <param name="sIFullName"></param>
    ''' <param name="sMsg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DoRead1Msg(ByVal sIFullName As String, ByRef sMsg As String) As Integer
        ' Stays -1 if opening the file throws. The exception is swallowed, so the caller only sees
        ' the code.
        DoRead1Msg = -1
        Try
            Dim sr As New System.IO.StreamReader( _
            sIFullName, System.Text.Encoding.Default)
            '最初の一行を読み込む
            DoRead1Msg = 0
            If sr.Peek() >= 0 Then
                sMsg = sr.ReadLine()
                DoRead1Msg = 1
            End If

            '閉じる
            sr.Close()
        Catch ex As Exception
            '例外が発生した時の処理
        End Try

    End Function

    ''' <summary>
    ''' 書き込み（新規）
    ''' </summary>
    ''' <param name="sOFullName"></param>
    ''' <param name="sMsg"></param>
    ''' <remarks></remarks>
    Private Sub DoWrite1Msg_New(ByVal sOFullName As String, ByVal sMsg As String)
        Dim swWriter As New System.IO.StreamWriter _
                (sOFullName, False, System.Text.Encoding.GetEncoding("shift_jis"))

        swWriter.WriteLine(sMsg)
        swWriter.Close()
    End Sub

    ''' <summary>
    ''' ログファイルのテキストエンコードはShift JIS
    ''' </summary>
    ''' <param name="sOFullName"></param>
    ''' <param name="sMsg"></param>
    ''' <remarks></remarks>
    Private Sub DoWrite1Msg_Add(ByVal sOFullName As String, ByVal sMsg As String)
        Dim swWriter As New System.IO.StreamWriter _
                (sOFullName, True, System.Text.Encoding.GetEncoding("shift_jis"))

        swWriter.WriteLine(sMsg)
        swWriter.Close()
    End Sub

    ''' <summary>
    ''' 日別ログのファイル名を返す
    ''' </summary>
    ''' <param name="sToday"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DoRetFileName_DayOfMonth(ByVal sToday As String) As String
        ' Takes the last two characters of the date as the file name, so a date ending in 07 maps
        ' to 07.LOG. The input needs at least two characters.
        DoRetFileName_DayOfMonth = System.Windows.Forms.Application.StartupPath _
                                   & "\" & sToday.Substring(sToday.Length - 2, 2) & ".LOG"
    End Function

End Module
