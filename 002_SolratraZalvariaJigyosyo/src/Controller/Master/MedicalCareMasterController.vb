Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Controller.Master

    ''' <summary>
    ''' 特定診療マスタコントローラー
    ''' </summary>
    ''' <remarks>
    ''' マスタメニュー(特定診療マスタ登録ボタンの使用可否)と特定診療マスタ登録画面から呼ばれる。
    ''' </remarks>
    Public Class MedicalCareMasterController

        ''' <summary>
        ''' 特定診療マスタが取り込まれているかを判定
        ''' </summary>
        ''' <returns>取り込まれていればTrue</returns>
        Public Function IsImported() As Boolean
            ' Delegates to the MedicalCareMaster object returned by GetInstance on each call; the
            ' controller has no fields of its own, so every answer comes from that object's
            ' current state.
            Return MedicalCareMaster.GetInstance.IsLoaded()
        End Function

        ''' <summary>
        ''' サービス種類の一覧(最新)を返す
        ''' </summary>
        Public Function GetServiceKinds() As IList
            ' Service kinds come from ServiceKindMaster rather than MedicalCareMaster, and the
            ' public expense controller makes the same call.
            Return ServiceKindMaster.GetInstance.GetRecentServiceKinds()
        End Function

        ''' <summary>
        ''' サービス種類に属する特定診療の一覧を返す
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Public Function GetMedicalCares(ByVal serviceKindCode As String) As IList
            ' serviceKindCode is passed through unchecked, so an empty or unknown code gets
            ' whatever GetMedicalCareMaster returns for it.
            Return MedicalCareMaster.GetInstance.GetMedicalCareMaster(serviceKindCode)
        End Function

        ''' <summary>
        ''' Register, modify and remove each hand the whole MedicalCare object to the matching
        ''' MedicalCareMaster method, and nothing is caught here, so any exception from it reaches
        ''' the calling screen.
        ''' </summary>
        Public Sub RegistMedicalCare(ByVal medicalCare As MedicalCare)
            MedicalCareMaster.GetInstance.RegistMedicalCare(medicalCare)
        End Sub

        Public Sub ModifyMedicalCare(ByVal medicalCare As MedicalCare)
            MedicalCareMaster.GetInstance.ModifyMedicalCare(medicalCare)
        End Sub

        Public Sub RemoveMedicalCare(ByVal medicalCare As MedicalCare)
            MedicalCareMaster.GetInstance.RemoveMedicalCare(medicalCare)
        End Sub

    End Class

End Namespace
