' Handles the lifecycle of invoice style documents: it creates, loads, saves and deletes
' IStyleInvoice objects through StyleInvoiceFactory and lists creation entries through
' CreationInfoList. Creating and deleting first resolve a claim year for the login office from the
' shared ClaimYearInfo instance. They choose code "7113" when the style number is "27" and "7111"
' otherwise, then use that claim year's invoice sequence number to identify the style.
' Untransmitted styles are found from the same claim years, then read through a sender info object
' built by SenderFactory.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Invoice
    ''' <summary>
    ''' Holds no fields, so each call works only from its arguments and the shared instances it
    ''' fetches.
    ''' </summary>
    Public Class InvoiceController

        Public Sub New()
        End Sub

        ''' <summary>
        ''' 様式を新規作成する
        ''' </summary>
        ''' <param name="serviceYmm"></param>
        ''' <param name="styleNo"></param>
        ''' <param name="user"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateStyle(ByVal serviceYmm As String, ByVal styleNo As String, ByVal user As User) As IStyleInvoice
            Dim officeName As OfficeLedger = OfficeLedger.GetInstance
            Dim claimYearInfo As ClaimYearInfo = ClaimYearInfo.GetInstance
            Dim claimYear As ClaimYear
            ' String = in Visual Basic treats Nothing as an empty string, so a Nothing style
            ' number falls to the "7111" branch instead of throwing.
            If styleNo = "27" Then
                claimYear = claimYearInfo.GetPossibleRegisterClaimNo("7113", serviceYmm, officeName.GetLoginOffice)
            Else
                claimYear = claimYearInfo.GetPossibleRegisterClaimNo("7111", serviceYmm, officeName.GetLoginOffice)
            End If

            ' Passes the resolved claim year's invoice sequence number to the factory together
            ' with the month, style number and user to build the new style.
            Dim invoice As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(serviceYmm, claimYear.GetInvoiceYmmSeqNo, styleNo, user)
            Return invoice

        End Function

        ''' <summary>
        ''' 様式を保存する
        ''' </summary>
        ''' <param name="style"></param>
        ''' <remarks></remarks>
        Public Sub SaveStyle(ByVal style As IStyleInvoice)
            ' Saving is left entirely to the style object; the controller adds no checks of its
            ' own.
            style.SaveStyle()
        End Sub

        ''' <summary>
        ''' 様式を取得する
        ''' </summary>
        ''' <param name="info"></param>
        ''' <param name="user"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetStyle(ByVal info As CreationInfo, ByVal user As User) As IStyleInvoice
            ' Uses the factory overload that takes an existing CreationInfo instead of a month and
            ' style number.
            Dim style As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(info, user)
            Return style
        End Function

        ''' <summary>
        ''' 様式を削除する
        ''' </summary>
        ''' <param name="serviceYmm"></param>
        ''' <param name="styleNo"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Public Sub DeleteStyle(ByVal serviceYmm As String, ByVal styleNo As String, ByVal user As User)
            Dim officeName As OfficeLedger = OfficeLedger.GetInstance
            Dim claimYearInfo As ClaimYearInfo = ClaimYearInfo.GetInstance
            Dim claimYear As ClaimYear
            ' Applies the same choice of claim year code as CreateStyle, keyed on style number
            ' "27".
            If styleNo = "27" Then
                claimYear = claimYearInfo.GetPossibleRegisterClaimNo("7113", serviceYmm, officeName.GetLoginOffice)
            Else
                claimYear = claimYearInfo.GetPossibleRegisterClaimNo("7111", serviceYmm, officeName.GetLoginOffice)
            End If

            ' Builds the CreationInfo from the month, the literal "999999", the claim year's
            ' sequence number, the style number and 0L; this info and the user are then handed to
            ' DeleteStyle.
            Dim creationInfo As CreationInfo = New CreationInfo(serviceYmm, "999999", claimYear.GetInvoiceYmmSeqNo, styleNo, 0L)
            ' The factory overload taking only a style number supplies the object whose
            ' DeleteStyle does the actual deletion.
            Dim style As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(styleNo)
            style.DeleteStyle(creationInfo, user)

        End Sub

        ''' <summary>
        ''' 作成入力されている利用者一覧を取得する
        ''' </summary>
        ''' <param name="serviceYmm">対象年月</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCreationUserList(ByVal serviceYmm As String, ByVal styleNo As String, ByVal sortType As Integer) As IList
            ' A new CreationInfoList is created for each call, so no list state carries over
            ' between calls.
            Dim infoList As New CreationInfoList()
            Return infoList.GetCreationUserList(serviceYmm, styleNo, sortType)
        End Function

        ''' <summary>
        ''' 作成入力されている作成情報一覧を取得する
        ''' </summary>
        ''' <param name="user">利用者</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="serviceYmm">対象年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCreationInfoList(ByVal user As User, ByVal styleNo As String, ByVal serviceYmm As String) As IList
            Dim infoList As New CreationInfoList()
            Return infoList.GetCreationInfoList(user, styleNo, serviceYmm)
        End Function

        Public Function GetUser(ByVal insuredNo As String, ByVal insuranceNo As String) As User
            ' Finds a user by insured number and insurer number in the shared UserLedger.
            Dim ledger As UserLedger = UserLedger.GetInstance
            Return ledger.GetUser(insuredNo, insuranceNo)
        End Function

        ''' <summary>
        ''' 不必要な請求年を削除する
        ''' </summary>
        ''' <param name="deletedList"></param>
        ''' <remarks></remarks>
        Public Sub DeleteUnnecessaryClaimYears(ByVal deletedList As IList)
            Dim instance As ClaimYearInfo = ClaimYearInfo.GetInstance
            ' Removes the listed claim years through ClaimYearInfo, scoped to the login office.
            instance.DeleteUnnecessaryClaimYearsInvoice(OfficeLedger.GetInstance.GetLoginOffice, "", deletedList)
        End Sub

        ''' <summary>
        ''' 対象の請求年を取得する
        ''' </summary>
        ''' <param name="serviceMonth">サービス提供月(請求分-1)</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetInvoiceUntransmissionStyles(ByVal serviceMonth As String, ByVal styleNo As String) As IList

            Dim claimYears As IList

            ' Written as "27".Equals(styleNo), so a Nothing style number yields False instead of
            ' throwing and takes the "7111" branch.
            If "27".Equals(styleNo) Then
                claimYears = ClaimYearInfo.GetInstance.GetUntransmissions(OfficeLedger.GetInstance.GetLoginOffice, "7113")
            Else
                claimYears = ClaimYearInfo.GetInstance.GetUntransmissions(OfficeLedger.GetInstance.GetLoginOffice, "7111")
            End If
            Dim result As IList = Nothing

            ' Only the first untransmitted claim year whose service month equals the argument is
            ' used. If none match, result stays Nothing and Nothing is returned, so callers must
            ' handle that as well as an empty list.
            For Each claimYear As ClaimYear In claimYears
                If (claimYear.GetServiceMonth.Equals(serviceMonth)) Then
                    Dim info As ISenderInvoiceInfo

                    If "27".Equals(styleNo) Then
                        ' Style "27" gets the SO sender info and all other styles the general one,
                        ' in line with the claim year code chosen above.
                        info = SenderFactory.GetSenderSOInvoiceInfo(claimYear)
                    Else
                        info = SenderFactory.GetSenderInvoiceInfo(claimYear)
                    End If

                    result = info.GetInvoiceStyles(styleNo)
                    Exit For
                End If
            Next
            Return result

        End Function

        ''' <summary>
        ''' 利用者住所一覧取得
        ''' </summary>
        ''' <param name="serviceYmm">対象年月</param>
        ''' <param name="seqNo">削除連番</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserAddressList(ByVal serviceYmm As String, ByVal seqNo As String) As IList
            Dim infoList As New CreationInfoList()
            ' Delegates to a fresh CreationInfoList like the other list queries, passing the
            ' deletion sequence number through unchanged.
            Return infoList.GetUserAddressList(serviceYmm, seqNo)
        End Function
    End Class
End Namespace
