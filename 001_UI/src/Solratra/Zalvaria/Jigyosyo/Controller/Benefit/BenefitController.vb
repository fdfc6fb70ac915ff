Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Benefit
    ''' <summary>
    ''' 給付管理票画面のコントローラ。状態は持たず、給付管理票の業務クラス（StyleBenefitFactory、
    ''' BenefitCreationInfoList）と請求年（ClaimYearInfo、業務コード8121）を呼び出す。
    ''' </summary>
    Public Class BenefitController

        ''' <summary>給付管理票の様式番号</summary>
        Public Const STYLE_NO As String = "13"

        ''' <summary>給付管理票の業務コード</summary>
        Private Const CLAIM_CODE As String = "8121"

        ''' <summary>未送信の請求年月</summary>
        Private Const UNTRANSMITTED_MONTH As String = "999999"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' 作成対象の利用者（作成状況つき）の一覧を取得する（ふりがな順）
        ''' </summary>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <returns>Invoice.TO.CreationUserのリスト</returns>
        Public Function GetCreationUserList(ByVal serviceYmm As String) As IList
            Dim infoList As New BenefitCreationInfoList()
            ' A new BenefitCreationInfoList is built for each call; the controller keeps no list
            ' between calls.
            Return infoList.GetCreationUserList(serviceYmm, 0)
        End Function

        Public Function GetUser(ByVal insuredNo As String, ByVal insuranceNo As String) As User
            Return UserLedger.GetInstance.GetUser(insuredNo, insuranceNo)
        End Function

        ''' <summary>
        ''' 利用者の提供年月の給付管理票のうち、未送信のもの（ない場合は送付ファイル作成済の最新のもの）を取得する
        ''' </summary>
        ''' <returns>作成情報（ない場合Nothing）</returns>
        Public Function GetCreationInfo(ByVal user As User, ByVal serviceYmm As String) As BenefitCreationInfo
            Dim infoList As New BenefitCreationInfoList()
            ' An untransmitted form takes priority; the transmitted list is read only when no
            ' untransmitted form exists for this user and service month.
            Dim info As BenefitCreationInfo = infoList.GetUntransmissionCreationInfo(user, STYLE_NO, serviceYmm)
            If info Is Nothing Then
                ' The list comes newest claim month first.
                Dim list As IList = infoList.GetCreationInfoList(user, STYLE_NO, serviceYmm)
                ' Element 0 is the newest claim month; an empty list leaves info as Nothing, which
                ' callers must check before calling GetStyle or IsUntransmitted.
                If list.Count > 0 Then
                    info = CType(list(0), BenefitCreationInfo)
                End If
            End If
            Return info
        End Function

        ''' <summary>
        ''' 給付管理票を新規作成する（前月以前の送信済の給付管理票があれば明細を複写する）
        ''' </summary>
        ''' <remarks>請求年月順番号は保存時に採番するので、ここでは0とする。</remarks>
        Public Function CreateStyle(ByVal serviceYmm As String, ByVal user As User) As IStyleBenefit
            Return StyleBenefitFactory.GetBasicInfoBenefit(serviceYmm, 0, STYLE_NO, user)
        End Function

        ''' <summary>
        ''' 作成済の給付管理票を取得する（未送信なら更新用、送付ファイル作成済なら参照用）
        ''' </summary>
        Public Function GetStyle(ByVal info As BenefitCreationInfo, ByVal user As User) As IStyleBenefit
            ' info must not be Nothing here, since IsUntransmitted calls a method on it.
            If IsUntransmitted(info) Then
                Return StyleBenefitFactory.OpenBasicInfoBenefit(info, user)
            End If
            Return StyleBenefitFactory.ReferenceBasicInfoBenefit(info, user)
        End Function

        ''' <summary>
        ''' 未送信の作成情報か
        ''' </summary>
        Public Function IsUntransmitted(ByVal info As BenefitCreationInfo) As Boolean
            ' Untransmitted forms carry the claim month "999999"; any other claim month counts as
            ' transmitted, and GetStyle then opens the form through ReferenceBasicInfoBenefit
            ' instead of OpenBasicInfoBenefit.
            Return info.GetClaimYmm().Equals(UNTRANSMITTED_MONTH)
        End Function

        ''' <summary>
        ''' 明細の事業所名・サービス種類名を台帳とマスタから設定する（見つからない場合はそのまま）
        ''' </summary>
        Public Sub SetDetailNames(ByVal detail As BenefitDetailInfo, ByVal serviceYmm As String)
            ' Scans every office in the ledger and stops at the first one whose office number
            ' matches; when none matches, the detail keeps its current office name.
            For Each ledgerOffice As Office In OfficeLedger.GetInstance.GetOffices()
                If ledgerOffice.GetOfficeNo().Equals(detail.GetServiceOfficeNo()) Then
                    detail.SetServiceOfficeName(ledgerOffice.GetOfficeName())
                    Exit For
                End If
            Next
            ' The service kind is looked up as valid for serviceYmm, so the same code can give a
            ' different name or Nothing in another month; Nothing leaves the kind name as it was.
            Dim kind As ServiceKind = ServiceKindMaster.GetInstance.GetServiceKind(detail.GetServiceKindCode(), serviceYmm)
            If kind IsNot Nothing Then
                detail.SetServiceKindName(kind.GetServiceKindName())
            End If
        End Sub

        ''' <summary>
        ''' 合計を計算する
        ''' </summary>
        Public Function CalculateStyle(ByVal style As IStyleBenefit) As BenefitTerminalInfo
            ' Builds the terminal (total) information from the form's current basic info;
            ' SaveStyle calls this only for its effect and ignores the returned value.
            Return style.CreateTerminalInfo(style.GetBasicInfo())
        End Function

        ''' <summary>
        ''' 合計を計算して給付管理票を保存する。新規の場合は請求年（未送信）を採番する
        ''' </summary>
        Public Sub SaveStyle(ByVal style As IStyleBenefit)
            Dim basic As BenefitBasicInfo = style.GetBasicInfo()
            ' A sequence number of 0 marks a form that was never saved, since CreateStyle passes
            ' 0; a number is taken from the claim year for code 8121, the service month and the
            ' login office, and the basic info is written back so that the form saves with it.
            If basic.GetInvoiceYmmSeqNo() = 0 Then
                Dim claimYear As ClaimYear = ClaimYearInfo.GetInstance.GetPossibleRegisterClaimNo( _
                    CLAIM_CODE, basic.GetServiceMonth(), OfficeLedger.GetInstance.GetLoginOffice)
                basic.SetInvoiceYmmSeqNo(claimYear.GetInvoiceYmmSeqNo)
                style.SetBasicInfo(basic)
            End If
            ' Totals are recalculated after numbering and just before saving, so a save uses
            ' totals that match the current details.
            CalculateStyle(style)
            style.SaveStyle()
        End Sub

        ''' <summary>
        ''' 給付管理票を削除する
        ''' </summary>
        Public Sub DeleteStyle(ByVal info As BenefitCreationInfo, ByVal user As User)
            ' The style object is built from the style number only; info and user decide which rows
            ' are deleted.
            Dim style As IStyleBenefit = StyleBenefitFactory.GetBasicInfoBenefit(STYLE_NO)
            style.DeleteStyle(info, user)
        End Sub

        ''' <summary>
        ''' 給付管理票のない請求年（未送信）を削除する
        ''' </summary>
        Public Sub DeleteUnnecessaryClaimYears()
            ClaimYearInfo.GetInstance.DeleteUnnecessaryClaimYearsBenefit(OfficeLedger.GetInstance.GetLoginOffice)
        End Sub

    End Class
End Namespace
