''' <summary>
''' フォームタイトル設定クラスです
''' </summary>
''' <remarks>フォームタイトル設定を行うクラスです</remarks>
Public Class SetFormTitle


    ''' <summary>
    ''' タイトルを取得する
    ''' </summary>
    ''' <param name="sendCommonInfo">共通情報クラス</param>
    ''' <returns>タイトル</returns>
    ''' <remarks>タイトルを取得する</remarks>
    Public Shared Function SetTitle(ByVal sendCommonInfo As CommonInfo) As String
        ' An empty or missing last-login number goes straight to the "no office set" title without
        ' querying the office.
        Dim lastLoginNo As String = Util.Info.ApplicationInfo.GetInstance.GetLastLoginNo
        Dim dispText As String = String.Empty
        If lastLoginNo Is Nothing OrElse lastLoginNo.Equals("") Then
            If sendCommonInfo.IsReference Then
                dispText = "簡易入力ソフト　　<事業所が設定されていません>" + sendCommonInfo.GamenName + "（参照）"
            Else
                dispText = "簡易入力ソフト　　<事業所が設定されていません>" + sendCommonInfo.GamenName
            End If
        Else
            Dim office As Business.Ledger.MOffice.TO.Office = Nothing
            ' A BusinessException while loading the office is swallowed and leaves office Nothing,
            ' so the title falls back to the no-office text; any other exception propagates to the
            ' caller.
            Try
                Dim menuController As MenuControllerHlp = New MenuControllerHlp
                menuController.SetLoginOffice(lastLoginNo)
                office = menuController.GetCurrentLoginOffice
            Catch bex As Business.BusinessException
            End Try
            If office Is Nothing Then
                If sendCommonInfo.IsReference Then
                    dispText = "簡易入力ソフト　　<事業所が設定されていません>" + sendCommonInfo.GamenName + "（参照）"
                Else
                    dispText = "簡易入力ソフト　　<事業所が設定されていません>" + sendCommonInfo.GamenName
                End If
            Else
                If sendCommonInfo.IsReference Then
                    dispText = "簡易入力ソフト　　" + office.GetOfficeNo + "：" + office.GetOfficeName + "　　" + sendCommonInfo.GamenName + "（参照）"
                Else
                    dispText = "簡易入力ソフト　　" + office.GetOfficeNo + "：" + office.GetOfficeName + "　　" + sendCommonInfo.GamenName
                End If
            End If
        End If

        Return dispText
    End Function

End Class
