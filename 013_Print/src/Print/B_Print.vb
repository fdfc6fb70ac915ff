' Turns ReceiveData into report CSV files, and supplies lookups for municipality promotion
' screens. Each ...ReportWrite class builds ArrayList records. Each record starts with a tag: "H1"
' for the header, "D1" for a detail row, and "T1" to "T3" for trailers. The header block, and
' trailers where present, is repeated every fixed number of detail rows. CsvWriter then writes
' everything in one call. The two Print classes create the CSV under
' Application.StartupPath\Report first and only then call PrinterBase.DoReportPrint with a
' matching layout XML and that same CSV path. Promotion and PromotionList read service kinds and
' insurers from singleton masters and ledgers.
Option Explicit On 

Namespace Print
    ''' <summary>
    ''' Writes the not-payment list CSV, starting a new header record after every 15 detail rows.
    ''' </summary>
    Public Class DraftmakeItkNotPaymentListReportWrite
        ''' <summary>
        ''' Folder handed to CsvWriter; fileName is the file inside it, so both together must match
        ''' the CSV path the print step passes to DoReportPrint.
        ''' </summary>
        Private filePath As String
        Private fileName As String
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' Returns False as soon as there are no detail rows, before any record is added or Write
        ''' is called. Otherwise it adds every row, writes, and returns True.
        ''' </summary>
        Public Function CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Boolean

            Dim result As Boolean
            Dim csv As CsvWriter

            csv = New CsvWriter(filePath, fileName)

            ' Counts the D1 records already added, and decides where each header goes.
            Dim records As Integer = 0

            If splitData.GetDetailCount() <= 0 Then
                Return False
            End If

            For row As Integer = 0 To splitData.GetDetailCount() - 1

                ' A header goes before detail rows 0, 15, 30 and so on. Example: 31 rows give
                ' three H1 records plus 31 D1 records, 34 records in all.
                If records Mod 15 = 0 Then
                    csv.AddRecord(GetDraftmakeItkNotPaymentListHeaders(splitData))
                End If

                csv.AddRecord(GetDraftmakeItkNotPaymentListDetails(row, splitData))
                records = records + 1


            Next


            ' Write runs once, after every header and detail record has been added through
            ' AddRecord.
            csv.Write()
            result = True

            Return result

        End Function

        ''' <summary>
        ''' Builds one D1 record for the given detail row. The list order is the column order in the
        ''' CSV. ServiceYM is converted by ToJapaneseAlphabeticalMonth with True, and every other
        ''' field is copied exactly as GetDetailData returns it.
        ''' </summary>
        Public Function GetDraftmakeItkNotPaymentListDetails(ByVal row As Integer, ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList

            Return New ArrayList From {
                "D1",
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.OutputOrder),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.JudgementClass),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.AffiliationSection),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.InsuranceCardSymbol),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.InsuranceCardNo),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.ServiceName),
                Util.DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.ServiceYM), True),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.Unit),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListDetails.VisitCount)
            }

        End Function

        ''' <summary>
        ''' Builds the H1 record. ExaminationYM goes through ToExaminationYM and CreateDate through
        ''' ToJapaneseDate. PageCount is taken from the header data rather than counted here.
        ''' Nothing depends on the row, so every repeated header in the file is identical.
        ''' </summary>
        Public Function GetDraftmakeItkNotPaymentListHeaders(ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList

            Return New ArrayList From {
                "H1",
                Util.StringConverter.ToExaminationYM(splitData.GetHeaderData(Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListHeaders.ExaminationYM)),
                splitData.GetHeaderData(Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListHeaders.FacilityCode),
                splitData.GetHeaderData(Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListHeaders.FacilityName),
                Util.DateUtil.ToJapaneseDate(splitData.GetHeaderData(Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListHeaders.CreateDate)),
                splitData.GetHeaderData(Business.Reexamination.TO.DraftmakeItkNotPaymentListDefinition.DraftmakeItkNotPaymentListHeaders.PageCount)
            }

        End Function

    End Class

    ''' <summary>
    ''' Produces the not-payment list by writing its CSV and then passing it to the inherited
    ''' DoReportPrint.
    ''' </summary>
    Public Class DraftmakeItkNotPaymentListReportPrint
        Inherits PrinterBase

        Public Sub New()
        End Sub

        Public Sub Print(ByVal splitData As Business.Reexamination.TO.ReceiveData)
            ' The folder and file name given here must match the CSV path built on the next lines,
            ' because DoReportPrint reads the file that CreateCsv wrote.
            Dim imeport As DraftmakeItkNotPaymentListReportWrite = New DraftmakeItkNotPaymentListReportWrite(Application.StartupPath & "\Report", "DraftmakeItkNotPaymentList.csv")
            ' Printing is skipped when CreateCsv returns False, which happens only when there are
            ' no detail rows.
            If imeport.CreateCsv(splitData) Then
                ' The arguments 1 and "l" are passed through to PrinterBase unchanged.
                DoReportPrint(Application.StartupPath & "\Report\DraftmakeItkNotPaymentList.xml", Application.StartupPath & "\Report\DraftmakeItkNotPaymentList.csv", 1, "l")
            End If
        End Sub
    End Class


    ''' <summary>
    ''' Writes the detail CSV in blocks of 34 detail rows. Each block opens with an H1 header
    ''' followed by a T1 trailer.
    ''' </summary>
    Public Class DraftMakeItkDetailSPReportWrite

        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        Public Function CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Boolean

            Dim result As Boolean
            Dim csv As CsvWriter

            csv = New CsvWriter(filePath, fileName)

            ' Counts the D1 records written so far; every multiple of 34 starts a new block.
            Dim records As Integer = 0

            If splitData.GetDetailCount() <= 0 Then
                Return False
            End If

            For row As Integer = 0 To splitData.GetDetailCount() - 1

                ' Example: 70 rows start blocks at records 0, 34 and 68. That gives three H1/T1
                ' pairs followed by 70 D1 records.
                If records Mod 34 = 0 Then
                    Dim pagecount As Integer = (records / 34)

                    csv.AddRecord(GetDraftMakeItkDetailSPHeaders(splitData))
                    ' The trailer index is fixed at 0, so every block repeats the same trailer
                    ' totals.
                    csv.AddRecord(GetDraftMakeItkDetailSPTrailers(0, splitData))

                End If

                csv.AddRecord(GetDraftMakeItkDetailSPDetails(row, splitData))
                records = records + 1

            Next

            ' The file is written once, after all blocks have been added.
            csv.Write()
            result = True

            Return result

        End Function

        ''' <summary>
        ''' Builds one D1 record. BenefitUnit, SelfPayUnit, BenefitMoney and SelfPayMoney go through
        ''' ToCommaEditSpaceToSpace in ZeroToSpace mode. ServiceYM uses ToJapaneseAlphabeticalMonth
        ''' with True. The identifying fields and Remarks are copied unchanged.
        ''' </summary>
        Public Function GetDraftMakeItkDetailSPDetails(ByVal row As Integer, ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList

            Return New ArrayList From {
                "D1",
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.ClaimActionCount),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.OutputOrder),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.JudgementClass),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.AffiliationSection),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.HealthInsuredCardSymbol),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.HealthInsuredNo),
                Util.DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.ServiceYM), True),
                Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.BenefitUnit), Util.StringConverter.editMode.ZeroToSpace),
                Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.SelfPayUnit), Util.StringConverter.editMode.ZeroToSpace),
                Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.BenefitMoney), Util.StringConverter.editMode.ZeroToSpace),
                Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.SelfPayMoney), Util.StringConverter.editMode.ZeroToSpace),
                splitData.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPDetails.Remarks)
                }
        End Function

        ''' <summary>
        ''' Builds the H1 record with the same column layout and conversions as the not-payment list
        ''' header, but reads the DetailSP header definitions.
        ''' </summary>
        Public Function GetDraftMakeItkDetailSPHeaders(ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList
            Return New ArrayList From {
                "H1",
                Util.StringConverter.ToExaminationYM(splitData.GetHeaderData(Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPHeaders.ExaminationYM)),
                splitData.GetHeaderData(Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPHeaders.FacilityCode),
                splitData.GetHeaderData(Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPHeaders.FacilityName),
                Util.DateUtil.ToJapaneseDate(splitData.GetHeaderData(Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPHeaders.CreateDate)),
                splitData.GetHeaderData(Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPHeaders.PageCount)
            }
        End Function

        ''' <summary>
        ''' pageCount selects which trailer entry GetTrailerData reads. All four counts and totals
        ''' are formatted with ToCommaEditSpaceToSpace in ZeroToSpace mode.
        ''' </summary>
        Public Function GetDraftMakeItkDetailSPTrailers(ByVal pageCount As Integer, ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList
            Return New ArrayList From {
                "T1",
                Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(pageCount, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPTrailers.PaymentClaimCount), Util.StringConverter.editMode.ZeroToSpace),
                Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(pageCount, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPTrailers.ClaimCount), Util.StringConverter.editMode.ZeroToSpace),
                Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(pageCount, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPTrailers.BenefitMoneyTotal), Util.StringConverter.editMode.ZeroToSpace),
                Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(pageCount, Business.Reexamination.TO.DraftMakeItkDetailSPDefinition.DraftMakeItkDetailSPTrailers.SelfPayMoneyTotal), Util.StringConverter.editMode.ZeroToSpace)
                }
        End Function

    End Class

    ''' <summary>
    ''' Writes the payment detail CSV in blocks of 29 detail rows. Each block starts with one H1
    ''' record and then three trailer records, T1, T2 and T3.
    ''' </summary>
    Public Class DraftMakeItkPaymentDetailReportWrite
        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' Returns nothing and writes a file in every case. With no detail rows the file holds only
        ''' the header and the three trailers, so the Print caller never needs to check for empty
        ''' input.
        ''' </summary>
        Public Sub CreateCsv(ByVal paymentDraft As Business.Reexamination.TO.ReceiveData)

            Dim csv As New CsvWriter(filePath, fileName)

            ' Counts D1 records and places block breaks at multiples of 29.
            Dim records As Integer = 0

            If paymentDraft.GetDetailCount() > 0 Then

                For row As Integer = 0 To paymentDraft.GetDetailCount() - 1

                    ' Example: 30 rows start blocks at records 0 and 29. That gives 2 × (1 header
                    ' + 3 trailers) + 30 details = 38 records.
                    If records Mod 29 = 0 Then

                        csv.AddRecord(GetHead(paymentDraft))
                        'トレーラレコード1
                        Dim pagecount As Integer = (records / 29)

                        ' Trailer indices 0, 1 and 2 feed T1, T2 and T3 in that order. The same
                        ' three are repeated in every block.
                        csv.AddRecord(GetDraftMakeItkPaymentDetailTrailers1(0, paymentDraft))
                        csv.AddRecord(GetDraftMakeItkPaymentDetailTrailers2(1, paymentDraft))
                        csv.AddRecord(GetDraftMakeItkPaymentDetailTrailers3(2, paymentDraft))
                    End If

                    ' records and row start at 0 and both rise by one per iteration, so both
                    ' arguments carry the same value here.
                    csv.AddRecord(GetDetail(records, row, paymentDraft))
                    records = records + 1


                Next

            Else

                ' When there are no detail rows, this branch emits the single header-and-trailers
                ' block that the loop would otherwise have written at record 0.
                csv.AddRecord(GetHead(paymentDraft))
                'トレーラレコード1
                csv.AddRecord(GetDraftMakeItkPaymentDetailTrailers1(0, paymentDraft))
                csv.AddRecord(GetDraftMakeItkPaymentDetailTrailers2(1, paymentDraft))
                csv.AddRecord(GetDraftMakeItkPaymentDetailTrailers3(2, paymentDraft))

            End If

            ' Write runs once, whichever branch filled the records.
            csv.Write()
        End Sub

        ''' <summary>
        ''' Builds the H1 record. It uses the same conversions as the other two headers, read
        ''' through the PaymentDetail header definitions.
        ''' </summary>
        Public Function GetHead(ByVal DraftMakeHeader As Business.Reexamination.TO.ReceiveData) As ArrayList
            Return New ArrayList From {
                "H1",
                Util.StringConverter.ToExaminationYM(DraftMakeHeader.GetHeaderData(Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailHeaders.ExaminationYM)),
                DraftMakeHeader.GetHeaderData(Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailHeaders.FacilityCode),
                DraftMakeHeader.GetHeaderData(Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailHeaders.FacilityName),
                Util.DateUtil.ToJapaneseDate(DraftMakeHeader.GetHeaderData(Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailHeaders.CreateDate)),
                DraftMakeHeader.GetHeaderData(Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailHeaders.PageCount)
            }
        End Function
        ''' <summary>
        ''' Builds one D1 record. Only BenefitMoney is passed through ToCommaEditSpaceToSpace; Unit
        ''' and the other fields are copied as GetDetailData returns them, apart from ServiceYM.
        ''' </summary>
        Public Function GetDetail(ByVal activeCnt As Integer, ByVal row As Integer, ByVal DraftMakeDetails As Business.Reexamination.TO.ReceiveData) As ArrayList
            Return New ArrayList From {
                "D1",
                DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.OutputOrder),
                DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.JudgementClass),
                DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.AffiliationSection),
                DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.InsuranceCardSymbol),
                DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.InsuranceCardNo),
                DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.ServiceName),
                Util.DateUtil.ToJapaneseAlphabeticalMonth(DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.ServiceYM), True),
                DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.Unit),
                Util.StringConverter.ToCommaEditSpaceToSpace(DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.BenefitMoney), Util.StringConverter.editMode.ZeroToSpace),
                DraftMakeDetails.GetDetailData(row, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailDetails.AcceptResourceNo)
            }
        End Function

        ''' <summary>
        ''' The T1, T2 and T3 builders differ only in their tag and in which trailer definition
        ''' supplies BenefitMoneyTotal. Each reads the trailer entry at pageCount.
        ''' </summary>
        Public Function GetDraftMakeItkPaymentDetailTrailers1(ByVal pageCount As Integer, ByVal DraftMakeTrailerRecord1 As Business.Reexamination.TO.ReceiveData) As ArrayList
            Return New ArrayList From {
                "T1",
                Util.StringConverter.ToCommaEditSpaceToSpace(DraftMakeTrailerRecord1.GetTrailerData(pageCount, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailTrailers1.BenefitMoneyTotal), Util.StringConverter.editMode.ZeroToSpace)
            }
        End Function

        ''' <summary>
        ''' The T2 and T3 builders are Private and used only inside CreateCsv, while T1 is Public.
        ''' </summary>
        Private Function GetDraftMakeItkPaymentDetailTrailers2(ByVal pageCount As Integer, ByVal DraftMakeTrailerRecord2 As Business.Reexamination.TO.ReceiveData) As ArrayList
            Return New ArrayList From {
                "T2",
                Util.StringConverter.ToCommaEditSpaceToSpace(DraftMakeTrailerRecord2.GetTrailerData(pageCount, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailTrailers2.BenefitMoneyTotal), Util.StringConverter.editMode.ZeroToSpace)
            }
        End Function
        ''' <summary>
        ''' Produces the T3 record from the Trailers3 BenefitMoneyTotal at the given trailer index.
        ''' </summary>
        Private Function GetDraftMakeItkPaymentDetailTrailers3(ByVal pageCount As Integer, ByVal DraftMakeTrailerRecord3 As Business.Reexamination.TO.ReceiveData) As ArrayList
            Return New ArrayList From {
                "T3",
                Util.StringConverter.ToCommaEditSpaceToSpace(DraftMakeTrailerRecord3.GetTrailerData(pageCount, Business.Reexamination.TO.DraftMakeItkPaymentDetailDefinition.DraftMakeItkPaymentDetailTrailers3.BenefitMoneyTotal), Util.StringConverter.editMode.ZeroToSpace)
            }
        End Function
    End Class

    ''' <summary>
    ''' Produces the payment detail report by writing its CSV and then passing it to the inherited
    ''' DoReportPrint.
    ''' </summary>
    Public Class DraftMakeItkPaymentDetailReportPrint
        Inherits PrinterBase
        Public Sub New()

        End Sub
        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            Dim import As DraftMakeItkPaymentDetailReportWrite
            import = New DraftMakeItkPaymentDetailReportWrite(Application.StartupPath & "\Report", "DraftMakeItkPaymentDetail.csv")

            ' CreateCsv has no result to check, so the print step below always follows it, even
            ' when there are no detail rows.
            import.CreateCsv(entity)

            ' This must stay after CreateCsv, because it reads the CSV written there at the same
            ' path.
            DoReportPrint(Application.StartupPath & "\Report\DraftMakeItkPaymentDetail.xml", Application.StartupPath & "\Report\DraftMakeItkPaymentDetail.csv", 1, "l")

        End Sub
    End Class

End Namespace

Namespace Controller.Promotion
    ''' <summary>
    ''' Provides lookups for promotion screens; each method pulls from a singleton master or ledger.
    ''' </summary>
    Public Class Promotion

        ''' <summary>
        ''' The service kind is resolved with GetRecentServiceKind, which takes only the code and
        ''' not claimMonth. claimMonth is passed unchanged into the MunicipalityPromotion
        ''' constructor.
        ''' </summary>
        Public Function CreateMunicipalityPromotion(ByVal claimMonth As String, ByVal serviceKindCode As String) As Business.Promotion.IMunicipalityPromotion
            'サービス種類名称の取得処理
            Dim serviceKind As Business.Master.TO.ServiceKind
            Dim serviceKindMaster As Business.Master.ServiceKindMaster = Business.Master.ServiceKindMaster.GetInstance()

            serviceKind = serviceKindMaster.GetRecentServiceKind(serviceKindCode)

            'データ取得処理
            Return New Business.Promotion.MunicipalityPromotion(claimMonth, serviceKind)
        End Function

        ''' <summary>
        ''' Returns the ledger's GetRecentInsurances list as is, with no filtering here.
        ''' </summary>
        Public Function GetInsurances() As IList

            ' 直近の保険者を表示
            Return Business.Ledger.MInsurance.InsuranceLedger.GetInstance().GetRecentInsurances()
        End Function

        ''' <summary>
        ''' Keeps the reduction service kinds whose code appears among the login office's services,
        ''' in master-list order. befKind skips a kind whose code equals the last added one, and it
        ''' changes only when something is added. Example: master codes [11, 11, 12, 11] with an
        ''' office offering 11 and 12 give [11, 12, 11]. The second 11 is skipped, but the fourth is
        ''' added again.
        ''' </summary>
        Public Function GetServiceKindList() As IList
            'ログイン保険者のサービス種類を取得する
            Dim serviceKindResult As IList = New ArrayList
            Dim servicekindList As IList
            servicekindList = Business.Master.ServiceKindMaster.GetInstance().GetReductionServiceKinds()

            Dim officeServList As IList
            officeServList = Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices()

            Dim befKind As Business.Master.TO.ServiceKind = Nothing
            For Each serviceKind As Business.Master.TO.ServiceKind In servicekindList

                If befKind Is Nothing OrElse befKind.GetServiceKindCode() <> serviceKind.GetServiceKindCode() Then
                    '事業所サービスループ
                    For Each officeService As Business.Ledger.MOffice.TO.OfficeService In officeServList
                        ' Exit For stops at the first matching office service, so each master
                        ' entry is added at most once.
                        If officeService.GetServiceKindCode().Equals(serviceKind.GetServiceKindCode()) Then

                            serviceKindResult.Add(serviceKind)

                            befKind = serviceKind
                            Exit For
                        End If
                    Next
                End If

            Next


            Return serviceKindResult
        End Function

        ''' <summary>
        ''' Compares each ledger insurer number with the six characters at index 2 to 7 of
        ''' insuranceNo. For "12345678" that is "345678". insuranceNo must have at least 8
        ''' characters, or Substring throws. Returns the first matching name, or String.Empty when
        ''' none matches.
        ''' </summary>
        Public Function GetClaimInsuranceName(ByVal insuranceNo As String) As String
            Dim insurances As IList = Business.Ledger.MInsurance.InsuranceLedger.GetInstance().GetInsurances()
            For Each insurance As Business.Ledger.MInsurance.TO.Insurance In insurances
                ' It searches GetInsurances rather than the recent list, so insurers that
                ' GetRecentInsurances leaves out can still be matched.
                If insurance.GetInsuranceNo().Equals(insuranceNo.Substring(2, 6)) Then
                    Return insurance.GetInsuranceName
                End If
            Next

            Return String.Empty
        End Function

        ''' <summary>
        ''' Unlike CreateMunicipalityPromotion, this lookup is dated by yyyymm through
        ''' GetServiceKind.
        ''' </summary>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Business.Master.TO.ServiceKind
            Return Business.Master.ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm)
        End Function

    End Class


    ''' <summary>
    ''' Has the same members and the same bodies as Promotion. A change made to one class is not
    ''' reflected in the other.
    ''' </summary>
    Public Class PromotionList


        ''' <summary>
        ''' Resolves the kind by code alone through GetRecentServiceKind. claimMonth only reaches
        ''' the MunicipalityPromotion constructor.
        ''' </summary>
        Public Function CreateMunicipalityPromotion(ByVal claimMonth As String, ByVal serviceKindCode As String) As Business.Promotion.IMunicipalityPromotion
            'サービス種類名称の取得処理
            Dim serviceKind As Business.Master.TO.ServiceKind
            Dim serviceKindMaster As Business.Master.ServiceKindMaster = Business.Master.ServiceKindMaster.GetInstance()

            serviceKind = serviceKindMaster.GetRecentServiceKind(serviceKindCode)

            'データ取得処理
            Return New Business.Promotion.MunicipalityPromotion(claimMonth, serviceKind)
        End Function

        Public Function GetInsurances() As IList

            ' 直近の保険者を表示
            Return Business.Ledger.MInsurance.InsuranceLedger.GetInstance().GetRecentInsurances()
        End Function


        ''' <summary>
        ''' Filters the reduction service kinds against the login office's services, the same way as
        ''' Promotion.GetServiceKindList.
        ''' </summary>
        Public Function GetServiceKindList() As IList

            ' ログイン保険者のサービス種類を取得する
            Dim serviceKindResult As IList = New ArrayList
            Dim servicekindList As IList
            servicekindList = Business.Master.ServiceKindMaster.GetInstance().GetReductionServiceKinds()

            Dim officeServList As IList
            officeServList = Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices()

            Dim befKind As Business.Master.TO.ServiceKind = Nothing
            For Each serviceKind As Business.Master.TO.ServiceKind In servicekindList

                ' befKind holds the last added kind, so only an entry that directly repeats that
                ' code is skipped.
                If befKind Is Nothing OrElse befKind.GetServiceKindCode() <> serviceKind.GetServiceKindCode() Then
                    '事業所サービスループ
                    For Each officeService As Business.Ledger.MOffice.TO.OfficeService In officeServList
                        If officeService.GetServiceKindCode().Equals(serviceKind.GetServiceKindCode()) Then

                            serviceKindResult.Add(serviceKind)

                            befKind = serviceKind
                            Exit For
                        End If
                    Next
                End If

            Next

            Return serviceKindResult
        End Function

        ''' <summary>
        ''' Requires insuranceNo to be at least 8 characters long. Characters 2 to 7 are matched
        ''' against each insurer number, and String.Empty is returned when nothing matches.
        ''' </summary>
        Public Function GetClaimInsuranceName(ByVal insuranceNo As String) As String
            Dim insurances As IList = Business.Ledger.MInsurance.InsuranceLedger.GetInstance().GetInsurances()
            For Each insurance As Business.Ledger.MInsurance.TO.Insurance In insurances
                If insurance.GetInsuranceNo().Equals(insuranceNo.Substring(2, 6)) Then
                    Return insurance.GetInsuranceName
                End If
            Next

            Return String.Empty
        End Function

        ''' <summary>
        ''' Dated lookup; yyyymm is passed straight to the master's GetServiceKind.
        ''' </summary>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Business.Master.TO.ServiceKind
            Return Business.Master.ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm)
        End Function

    End Class
End Namespace
