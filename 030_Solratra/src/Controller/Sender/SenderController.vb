' Serves as a thin front layer for the sending screens. Most methods forward straight to a
' business singleton (ClaimYearInfo, SenderFactory, CodeNameMaster) and return its result
' unchanged. The claim year lookups are scoped to the logged-in office, which OfficeLedger
' supplies on each call. Two methods carry their own logic: GetAfterIdentificationNos gathers
' invoice records across several claim years and maps each one to its identification number, and
' CheckSyoguKsnTni rewrites lines of the invoice CSV held by a send invoice object. The class
' keeps no state between calls, so its methods can be called in any order.
Option Strict On
Option Explicit On

Imports Business.Benefit
Imports Business.Benefit.TO
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Sender
Imports Business.Sender.TO
Imports DAO


Namespace Solratra.Zalvaria.Jigyosyo.Controller.Sender

    ''' <summary>
    ''' 送信用コントローラクラス
    ''' </summary>
    Public Class SenderController

        ''' <summary>
        ''' 未送信の請求年度情報を取得する
        ''' </summary>
        ''' <returns>未送信の請求年度情報リスト</returns>
        Public Function GetInvoiceUntransmissions() As IList
            ' Passes the fixed code "7111" along with the login office; the SO variant below
            ' differs only in passing "7113".
            Return Business.Sender.ClaimYearInfo.GetInstance().GetUntransmissions(Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice(), "7111")
        End Function
        ''' <summary>
        ''' 未送信の請求年度情報を取得する
        ''' </summary>
        ''' <returns>未送信の請求年度情報リスト</returns>
        Public Function GetSOInvoiceUntransmissions() As IList
            Return Business.Sender.ClaimYearInfo.GetInstance().GetUntransmissions(Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice(), "7113")
        End Function


        ''' <summary>
        ''' 送信後の請求年度情報を取得する
        ''' </summary>
        ''' <returns>送信後の請求年度情報リスト</returns>
        Public Function GetTransmissions() As IList
            ' Unlike the untransmitted lookups, this passes no code, only the login office.
            Return Business.Sender.ClaimYearInfo.GetInstance().GetTransmissions(Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice())
        End Function

        ''' <summary>
        ''' 送信用請求情報を取得する
        ''' </summary>
        ''' <param name="claimYear">請求年度TO</param>
        ''' <returns>送信用請求情報</returns>
        Public Function GetSenderInvoiceInfo(ByVal claimYear As ClaimYear) As ISenderInvoiceInfo
            Return Business.Sender.SenderFactory.GetSenderInvoiceInfo(claimYear)
        End Function

        ''' <summary>
        ''' 送信用請求情報を取得する
        ''' </summary>
        ''' <param name="claimYear">請求年度TO</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <returns>送信用請求情報</returns>
        Public Function GetSenderInvoiceInfo(ByVal claimYear As ClaimYear, styleNo As String) As ISenderInvoiceInfo
            ' Resolves through the same factory call as the one-argument overload, so both return
            ' the same result for a given claim year.
            Return Business.Sender.SenderFactory.GetSenderInvoiceInfo(claimYear)
        End Function

        ''' <summary>
        ''' 送信用SO請求情報を取得する
        ''' </summary>
        ''' <param name="claimYear">請求年度情報</param>
        ''' <returns>送信用SO請求情報</returns>
        Public Function GetSenderSOInvoiceInfo(ByVal claimYear As ClaimYear) As ISenderInvoiceInfo
            Return Business.Sender.SenderFactory.GetSenderSOInvoiceInfo(claimYear)
        End Function

        ''' <summary>
        ''' 送信用SO請求情報を取得する
        ''' </summary>
        ''' <param name="claimYear">請求年度情報</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <returns>送信用SO請求情報</returns>
        Public Function GetSenderSOInvoiceInfo(ByVal claimYear As ClaimYear, ByVal styleNo As String) As ISenderInvoiceInfo
            Return Business.Sender.SenderFactory.GetSenderSOInvoiceInfo(claimYear)
        End Function

        ''' <summary>
        ''' 送信用給付支給対象者情報を取得する
        ''' </summary>
        ''' <returns>送信用給付支給対象者情報</returns>
        Public Function GetSenderBenefitInfo() As SenderBenefitInfo
            Return Business.Sender.SenderFactory.GetSenderBenefitInfo()
        End Function

        ''' <summary>
        ''' 送信用再審査情報を取得する
        ''' </summary>
        ''' <returns>送信用再審査情報</returns>
        Public Function GetSenderReexaminationInfo() As SenderReexaminationInfo
            Return Business.Sender.SenderFactory.GetSenderReexaminationInfo()
        End Function

        ''' <summary>
        ''' 請求年度を更新する
        ''' </summary>
        ''' <param name="cliamYears">請求年度TOリスト</param>
        Public Sub UpdateClaimYears(ByVal cliamYears As IList)
            Business.Sender.ClaimYearInfo.GetInstance().UpdateClaimYears(cliamYears)
        End Sub

        ''' <summary>
        ''' Delete対象者情報を検索する
        ''' </summary>
        ''' <param name="claimYear">請求年度TO</param>
        ''' <returns>Delete対象者情報</returns>
        Public Function FindeDeletedUsers(ByVal claimYear As ClaimYear) As IList
            Return Business.Sender.ClaimYearInfo.GetInstance().FindDeletedUsers()
        End Function

        ''' <summary>
        ''' Delete対象の人の情報を削除する
        ''' </summary>
        ''' <param name="deletedUsers">Delete対象者情報</param>
        ''' <param name="claimYear">請求年度情報</param>
        Public Sub DeleteBusinessDataByUserid(ByVal deletedUsers As IList, ByVal claimYear As ClaimYear)
            Business.Sender.ClaimYearInfo.GetInstance().DeleteBusinessDataByUserid(deletedUsers)
        End Sub

        ''' <summary>
        ''' ユーザー一覧のソート順リストを取得する
        ''' </summary>
        ''' <returns>ユーザー一覧のソート順リスト</returns>
        Public Function GetUserListSorts() As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance().GetUserListSorts()
        End Function

        ''' <summary>
        ''' 送信後の返戻件数を取得する
        ''' </summary>
        ''' <param name="claimYear">請求年度TO</param>
        ''' <returns>返戻件数</returns>
        Public Function GetSendAfterCount(ByVal claimYear As ClaimYear) As Integer
            Return Business.Sender.ClaimYearInfo.GetInstance().GetSendAfterCount(claimYear)
        End Function

        ''' <summary>
        ''' 送信用事業所サービスMAPリストを取得する
        ''' </summary>
        ''' <param name="claimYear">請求年度TO</param>
        ''' <returns>事業所サービスMAP一覧</returns>
        Public Function GetOfficeServiceList(ByVal claimYear As ClaimYear) As IList
            Return Business.Sender.ClaimYearInfo.GetInstance().GetOfficeServiceList(claimYear)
        End Function

        ''' <summary>
        ''' 送信用事業所サービスMAPをチェックする
        ''' </summary>
        ''' <param name="serviceKind">サービス種別TO</param>
        ''' <param name="claimYear">請求年度TO</param>
        ''' <returns>チェック結果</returns>
        Public Function CheckOfficeServiceList(ByVal serviceKind As Business.Master.TO.ServiceKind, ByVal claimYear As ClaimYear) As Integer
            ' The integer check result comes from ClaimYearInfo as is; its meaning is defined
            ' there.
            Return Business.Sender.ClaimYearInfo.GetInstance().CheckOfficeServiceList(serviceKind, claimYear)
        End Function

        ''' <summary>
        ''' 当月以降の明細請求情報一覧を取得する
        ''' </summary>
        ''' <param name="basicInfo">請求基本情報TO</param>
        ''' <returns>当月以降の明細請求情報一覧</returns>
        Public Function GetDetailInvoiceInfos(ByVal basicInfo As BasicInfo) As IList
            ' Opens a connection from ConnectionFactory and hands it, together with the basic
            ' info, to the detail invoice DAO, which performs the lookup.
            Return Business.Invoice.DAO.InvoiceDAOFactory.GetDetailInfoInvoiceDAO().FindDetailInvoice(DAO.ConnectionFactory.GetOpenConnection(), basicInfo)

        End Function

        ''' <summary>
        ''' 処理済み請求年度情報を元に、処理済みのすべての請求情報の識別番号を取得する
        ''' </summary>
        ''' <param name="afterClaimYearList">処理済用請求年度TOリスト</param>
        Public Function GetAfterIdentificationNos(ByVal afterClaimYearList As IList) As IList
            ' Three working lists: basic infos from every claim year, 2104 seven-info records from
            ' matching years only, and the resulting identification numbers.
            Dim afterBasicInfoList As IList = New ArrayList
            Dim afterInvoiceSevenInfo2104List As IList = New ArrayList
            Dim afterIdentificationNoList As IList = New ArrayList

            ' Each element must be a ClaimYear; an element of another type makes the loop
            ' conversion throw an InvalidCastException.
            For Each claimYear As ClaimYear In afterClaimYearList
                ' The DirectCast succeeds because the list was created as an ArrayList just above.
                ' AddRange appends every record of this year, so records from all years accumulate
                ' in input order.
                DirectCast(afterBasicInfoList, ArrayList).AddRange(Business.Sender.ClaimYearInfo.GetInstance().GetClaimYearInvoiceBasicInfoList(claimYear))
                ' Seven-info records are added only for claim years whose exchange identification
                ' number equals "7111". Years with any other code contribute basic infos only.
                If claimYear.GetExchangeInfoIdentificationNo().Equals("7111") Then
                    DirectCast(afterInvoiceSevenInfo2104List, ArrayList).AddRange(Business.Sender.ClaimYearInfo.GetInstance().GetClaimYearInvoiceSevenInfoList2104(claimYear))
                End If
            Next


            ' Each basic info is mapped through its style number and service year-month.
            ' Duplicates are kept, so two records with the same style and month add two entries.
            For Each basicInfo As Business.Invoice.TO.BasicInfo In afterBasicInfoList
                Dim identificationNo As Business.ControlMaster.TO.IdentificationNo = Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(basicInfo.GetStyleNo(), basicInfo.GetServiceYmm())
                afterIdentificationNoList.Add(identificationNo)
            Next

            ' Seven-info records are mapped by their service month instead. Their entries follow
            ' all the basic-info entries, so the result lists basic-info matches first.
            For Each invoiceSevenInfo2104 As Business.Benefit.TO.InvoiceSevenBasicInfo2 In afterInvoiceSevenInfo2104List
                Dim identificationNo As Business.ControlMaster.TO.IdentificationNo = Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(invoiceSevenInfo2104.GetStyleNo(), invoiceSevenInfo2104.GetServiceMonth())
                afterIdentificationNoList.Add(identificationNo)
            Next

            Return afterIdentificationNoList
        End Function

        ''' <summary>
        ''' 処理済みのすべての請求情報の件数を取得する
        ''' </summary>
        ''' <param name="claimYear">請求年度TO</param>
        ''' <returns>エラー件数</returns>
        Public Function GetNgSenderDataCount(ByVal claimYear As ClaimYear) As Integer
            Return Business.Sender.ClaimYearInfo.GetInstance().GetNgSenderDataCount(claimYear)
        End Function

        ''' <summary>
        ''' Clears field 8 of qualifying CSV lines held by a SenderInvoiceInfo or
        ''' SenderSOInvoiceInfo and returns the same argument. A null argument or any other
        ''' implementation is returned untouched. Any exception outside the per-line loop also
        ''' returns the argument as it stands.
        ''' </summary>
        Public Function CheckSyoguKsnTni(ByVal senderInvoice As ISenderInvoiceInfo) As ISenderInvoiceInfo
            If senderInvoice Is Nothing Then
                Return senderInvoice
            End If
            Try
                Dim sVal As AbstractSenderInvoiceInfo
                ' Both concrete types are handled through their shared AbstractSenderInvoiceInfo
                ' base, so one code path reads and writes the CSV data.
                If TypeOf senderInvoice Is SenderInvoiceInfo Then
                    sVal = DirectCast(senderInvoice, SenderInvoiceInfo)
                ElseIf TypeOf senderInvoice Is SenderSOInvoiceInfo Then
                    sVal = DirectCast(senderInvoice, SenderSOInvoiceInfo)
                Else
                    Return senderInvoice
                End If
                Dim serviceMasterInstance As Business.Master.ServiceMaster = Business.Master.ServiceMaster.GetInstance()
                ' Loads every code from FindSyoguksnServiceAll once, before the loop. Each line's
                ' six-character code is then checked against this list with Contains.
                Dim listSYOGU As IList = Business.Master.ServiceMaster.GetInstance().FindSyoguksnServiceAll()
                Dim lstdata As New ArrayList
                If sVal IsNot Nothing Then
                    If sVal.GetInvoiceCsvData() IsNot Nothing Then
                        ' When the object holds no CSV data, the empty list created above is kept,
                        ' so the loop runs zero times.
                        lstdata = sVal.GetInvoiceCsvData()
                    End If
                Else
                    Return senderInvoice
                End If

                If lstdata Is Nothing AndAlso lstdata.Count = 0 Then
                    Return senderInvoice
                End If
                For u = 0 To lstdata.Count - 1
                    ' Any exception while handling one line is swallowed; that line stays
                    ' unchanged and processing moves on to the next.
                    Try
                        ' Splits on every comma with no regard for quotes. A quoted value
                        ' containing a comma therefore changes the field count, and the line is
                        ' skipped by the check below.
                        Dim str = lstdata(u).ToString.Split(","c)
                        ' Only lines with exactly 18 fields are considered; all others pass
                        ' through unchanged.
                        If str.Length <> 18 Then
                            Continue For
                        End If
                        Dim lawno As String = str(6).Replace("""", "")
                        Dim styleNo = str(7).Replace("""", "")
                        ' The code is the law number followed by the style number, both with
                        ' quotes stripped. For example, "12" and "3456" give "123456", which has
                        ' the required length of 6.
                        Dim syogu = lawno & styleNo
                        Dim ksntni = str(8).Replace("""", "")
                        Dim ksntk = str(13).Replace("""", "")
                        Dim pubDivKbn = str(9).Replace("""", "")
                        If Not (syogu Is Nothing) AndAlso (syogu.Length = 6 And listSYOGU.Contains(syogu)) Then
                            ' A line changes only when field 8 has at least 5 characters, equals
                            ' field 13, and field 9 is "1". For example, fields 8 and 13 both
                            ' "12345" with field 9 "1" qualify, but field 9 "2" leaves the line as
                            ' is.
                            If ((ksntni.Length >= 5 AndAlso ksntk = ksntni) And ("1" = pubDivKbn)) Then
                                ' Writes a pair of double quotes, an empty quoted field, so the
                                ' column stays present and the rejoined line keeps 18 fields. Only
                                ' str(8) is replaced, so the other fields keep their original
                                ' quoting.
                                str(8) = """"""
                                lstdata(u) = (String.Join(",", str))
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
                ' Stores the list back into the object, so the changes are visible through the
                ' returned reference.
                sVal.SetInvoiceCsvData(lstdata)
                If sVal IsNot Nothing Then
                    senderInvoice = sVal
                End If
                Return senderInvoice
            Catch ex As Exception
                Return senderInvoice
            End Try
        End Function
    End Class

End Namespace
