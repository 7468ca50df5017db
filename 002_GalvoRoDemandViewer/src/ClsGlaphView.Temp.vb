Option Explicit On

Partial Public Class ClsGlaphView

    '温度リスト: 選んだchの指定日 48時限 × 4点(+00/+07/+15/+22分)
    Private Sub DoMakeListDataEcoTemp()
        ' The temperature table is reread only when the selected year differs from G_ReadTempY.
        If G_ReadTempY <> Val(G_SelectY) Then
            '読込されて無かったら読み込む
            Call DoTempRead()
        End If

        For t As Integer = 0 To 23 '時間まわす
            For h As Integer = 1 To 2  '時まわす
                For i As Integer = 1 To 4
                    ' Row t*2+h-1 runs from 1 to 48, so hour 5 with h=2 fills row 11.
                    ListData(t * 2 + h - 1, i) = G_EcoTempData(G_SelectCh, Val(G_SelectM), Val(G_SelectD), t, h, i).ToString
                Next
            Next
        Next
    End Sub
End Class
