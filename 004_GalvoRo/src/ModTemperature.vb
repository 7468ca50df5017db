' Validates and reformats fixed-width temperature text. The five-character form is a sign, two
' digits, a point and one digit ("+12.3"); the four-character form is a sign and three digits
' ("+123"). The check functions return 0 or -1. Each Conv function runs one check first and
' returns a fixed placeholder on failure, which DoTemp_Conv4Disp can later blank out for display.
' DoTempCheckONDOHANI checks a 32-character block made of eight four-character fields.
Option Strict On
Option Explicit On

Module ModTemperature
    '前提：ザウルスとの通信データはLSBファーストで来る
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Public Const GC_ONDOKIGOU As String = "_℃"
    ''' <summary>
    ''' Public and not constant: the five-character check and conversion loops use it as their
    ''' position count, so changing it changes how many characters are validated and copied.
    ''' </summary>
    Public GC_DISPONDO_MinLen As Integer = 5
    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－

    Public Sub DoInitONDOSETTEI()
        '****************************************
        '（内容）
        ''' <summary>
        ''' 
        ''' </summary>
        ''' <remarks></remarks>
        '（引数説明）
        '   　　：
        '　備考：
        '
        '********************************************
        DoReadKISETUBETUONDO()
        Exit Sub
        '∬∬∬END PROCEDURE∬∬∬
    End Sub


    ''' <summary>
    ''' Needs at least five characters, because Substring throws on shorter input; characters after
    ''' the fifth are ignored. Position 1 must be ASCII 43 or 45 (+ or -), positions 2, 3 and 5 must
    ''' be digits 48 to 57, and position 4 must be a point (46). The loop stops at the first
    ''' mismatch: "+12.3" gives 0, while "+1a.3" fails at position 3 and gives -1.
    ''' </summary>
    Public Function DoTempCheck1VAL(ByVal s1VAL As String) As Integer
        '****************************************
        '（内容）
        ''' <summary>
        ''' 1VALのデータ状態をチェックする
        ''' </summary>
        ''' <param name="s1VAL"></param>
        ''' <returns></returns>
        ''' <remarks>
        ''' 前提 : s1VALデータは切り出し済
        ''' </remarks>
        '（引数説明）
        ' 戻り        : 0=データOK
        '           : -1=データに問題有
        '*********************************************
        Dim lRet As Integer
        Dim l As Integer
        Dim lAsc As Integer

        lRet = 0

        '２文字目以降がNUMでない場合"-000"を設定
        For l = 1 To GC_DISPONDO_MinLen   '5
            lAsc = Asc(s1VAL.Substring(l - 1, 1))
            Select Case l
                Case 1
                    '符号"-/+"
                    If lAsc = 43 Or lAsc = 45 Then
                    Else
                        lRet = -1
                        Exit For
                    End If
                Case 2, 3, 5
                    '数字"0～9"
                    If lAsc < 48 Or 57 < lAsc Then
                        lRet = -1
                        Exit For
                    End If
                Case 4
                    '.
                    If lAsc <> 46 Then
                        lRet = -1
                        Exit For
                    End If
            End Select
        Next
        DoTempCheck1VAL = lRet
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function

    ''' <summary>
    ''' Four-character variant with a fixed length of 4: a sign, then three digits, no point. "-123"
    ''' gives 0, and "-12.3" fails at position 4 with -1. Input shorter than four characters makes
    ''' Substring throw, and extra characters are not checked.
    ''' </summary>
    Public Function DoTempCheck1VAL2(ByVal s1VAL As String) As Integer
        '****************************************
        '（内容）
        ''' <summary>
        ''' 1VALのデータ状態をチェックする
        ''' </summary>
        ''' <param name="s1VAL"></param>
        ''' <returns></returns>
        ''' <remarks>
        ''' 前提 : s1VALデータは切り出し済
        ''' </remarks>
        '（引数説明）
        ' 戻り        : 0=データOK
        '           : -1=データに問題有
        '*********************************************
        Dim lRet As Integer
        Dim lAsc As Integer
        Dim lMaxLen As Integer

        lMaxLen = 4 'DATALEN - FUGOU - TENTEN
        lRet = 0

        '２文字目以降がNUMでない場合"-00.0"を設定
        For lp = 1 To lMaxLen
            lAsc = Asc(s1VAL.Substring(lp - 1, 1))
            Select Case lp
                Case 1
                    '符号"-/+"
                    If lAsc = 43 Or lAsc = 45 Then
                    Else
                        lRet = -1
                        Exit For
                    End If
                Case 2, 3, 4
                    '数字"0～9"
                    If lAsc < 48 Or 57 < lAsc Then
                        lRet = -1
                        Exit For
                    End If
            End Select
        Next
        DoTempCheck1VAL2 = lRet
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function

    ''' <summary>
    ''' Input shorter than five characters comes back unchanged; otherwise only the first five are
    ''' compared. So "-00.0" and "-00.07" both become "", while "+00.0" is kept. "-00.0" is the
    ''' failure placeholder of DoTempConv1VAL2 and DoTempConv1VAL3.
    ''' </summary>
    Public Function DoTemp_Conv4Disp(ByVal sVal As String) As String
        '****************************************
        '（内容）
        ''' <summary>
        ''' 値"-00.0"は""として返す
        ''' </summary>
        ''' <param name="sVal"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        '（引数説明）
        '*********************************************
        If sVal.Length < "-00.0".Length Then
            DoTemp_Conv4Disp = sVal
            Exit Function
        End If
        If sVal.Substring(0, 5) = "-00.0" Then
            DoTemp_Conv4Disp = ""
        Else
            DoTemp_Conv4Disp = sVal
        End If
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function

    ''' <summary>
    ''' Validates with DoTempCheck1VAL, then copies positions 1, 2, 3 and 5 and drops the point at
    ''' position 4. So "+12.3" becomes "+123" and "-05.0" becomes "-050". Any failure yields "-000",
    ''' which is also four characters long.
    ''' </summary>
    Public Function DoTempConv1VAL(ByVal s1VAL As String) As String
        '****************************************
        '（内容）
        ''' <summary>
        ''' 温度データのチェックをし表示用に変換する
        ''' </summary>
        ''' <param name="s1VAL">変換する温度データ１個分</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' データが不正な場合"-000"で返る
        ''' 
        ''' </remarks>
        '（引数説明）
        ' 戻り        : 表示用データ
        '           ： 常にLEN=4データ
        '           : データ不正の場合"-000"
        '*********************************************
        Dim lRet As Integer
        Dim sCommand As String
        Dim l As Integer

        lRet = DoTempCheck1VAL(s1VAL)
        If lRet <> 0 Then
            DoTempConv1VAL = "-000"
            Exit Function
        End If

        sCommand = ""
        '小数点を除いて表示用にする
        For l = 1 To GC_DISPONDO_MinLen   '5
            Select Case l
                Case 1
                    '符号"-/+"
                    sCommand = sCommand & s1VAL.Substring(l - 1, 1)
                Case 2, 3, 5
                    sCommand = sCommand & s1VAL.Substring(l - 1, 1)
                Case 4
                    '.
            End Select
        Next
        DoTempConv1VAL = sCommand
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function

    Public Function DoTempConv1VAL2(ByVal s1VAL As String) As String
        '****************************************
        '（内容）
        ''' <summary>
        ''' 温度データのチェックをし表示用に変換する
        ''' </summary>
        ''' <param name="s1VAL">LEN=5の小数データ</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' データが不正な場合"-00.0"で返る
        ''' 
        ''' </remarks>
        '（引数説明）
        ' 戻り        : 表示用データ
        '           ： 常にLEN=5データ
        '           : データ不正の場合"-00.0"
        '*********************************************
        Dim lRet As Integer
        Dim sCommand As String
        Dim l As Integer

        ' Uses the same validation, but all five positions including the point are copied, so
        ' valid input returns its first five characters: "+12.3xy" becomes "+12.3". Failure yields
        ' "-00.0", which DoTemp_Conv4Disp turns into "".
        lRet = DoTempCheck1VAL(s1VAL)
        If lRet <> 0 Then
            DoTempConv1VAL2 = "-00.0"
            Exit Function
        End If

        sCommand = ""
        '小数点を含めて表示用にする
        For l = 1 To GC_DISPONDO_MinLen  '5
            Select Case l
                Case 1
                    '符号"-/+"
                    sCommand = sCommand & s1VAL.Substring(l - 1, 1)
                Case 2, 3, 5
                    sCommand = sCommand & s1VAL.Substring(l - 1, 1)
                Case 4
                    '.
                    sCommand = sCommand & s1VAL.Substring(l - 1, 1)
                Case Else
            End Select
        Next
        DoTempConv1VAL2 = sCommand
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function


    ''' <summary>
    ''' The reverse of DoTempConv1VAL: it checks four characters with DoTempCheck1VAL2 and inserts a
    ''' point after the third. So "+123" becomes "+12.3" and "-050" becomes "-05.0".
    ''' </summary>
    Public Function DoTempConv1VAL3(ByVal s1VAL As String) As String
        '****************************************
        '（内容）
        ''' <summary>
        ''' 温度データのチェックをし表示用に変換する
        ''' </summary>
        ''' <param name="s1VAL">LEN=4の整数データ</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' データが不正な場合"-00.0"で返る
        ''' 
        ''' </remarks>
        '（引数説明）
        ' 戻り        : 表示用データ
        '           ： 常にLEN=5データ
        '           : データ不正の場合"-00.0"
        '*********************************************

        Dim lRet As Integer
        Dim sCommand As String
        Dim l As Integer
        Dim lMaxLEN As Integer

        lRet = DoTempCheck1VAL2(s1VAL)
        If lRet <> 0 Then
            ' Invalid four-character input still returns five characters: the placeholder "-00.0".
            DoTempConv1VAL3 = "-00.0"
            Exit Function
        End If

        lMaxLEN = 4
        l = 1 : sCommand = ""
        '3文字目の後に小数点を入れる
        Do Until l > lMaxLEN
            Select Case l
                Case 1
                    '符号"-/+"
                    sCommand = sCommand & s1VAL.Substring(l - 1, 1)
                Case 2, 4
                    sCommand = sCommand & s1VAL.Substring(l - 1, 1)
                Case 3
                    sCommand = sCommand & s1VAL.Substring(l - 1, 1) & "."
            End Select
            l = l + 1
        Loop
        DoTempConv1VAL3 = sCommand
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬

    End Function


    '－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Public Function DoTempCheckONDOHANI(ByVal sKISETUBETUONDO As String) As Integer
        '****************************************
        '（内容）
        ''' <summary>
        '''     温度データがOKかチェックする
        ''' </summary>
        ''' <param name="sKISETUBETUONDO"></param>
        ''' <returns>0=OK/-1=ER</returns>
        ''' <remarks></remarks>
        '（引数説明）
        '   　　：
        '　備考：
        '
        '********************************************
        Dim l As Integer
        Dim j As Integer
        Dim s1VAL As String
        '------------------------------------------------------
        If sKISETUBETUONDO.Length <> 32 Then
            ' Any length other than 32, the size of eight four-character fields, fails before any
            ' field is read.
            DoTempCheckONDOHANI = -1
            Exit Function
        End If

        ' Only the first character of each field, at offsets 0, 4, 8 up to 28, is tested, and it
        ' must be + or -. The other three characters of each field are not examined.
        l = 1
        Do Until l > 8
            j = (l - 1) * 4
            s1VAL = sKISETUBETUONDO.Substring(j, 1)
            If s1VAL = "+" Or s1VAL = "-" Then
            Else
                DoTempCheckONDOHANI = -1
                Exit Function
            End If
            l = l + 1
        Loop
        DoTempCheckONDOHANI = 0
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function

End Module
