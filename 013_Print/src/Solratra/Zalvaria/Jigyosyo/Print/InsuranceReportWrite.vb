' Builds the CSV data for a report of an insurance's pay limit amounts. CreateCsv walks the
' insurance's services and, before every block of 40 services, emits a header record from GetHead
' and a page-total record from GetPage. It then adds one detail record per service from GetDetail
' and finally writes all records through a CsvWriter, using the folder and file name given to the
' constructor. Amounts are formatted by ToCommaEditZeroToZero, and columns that do not apply to a
' service are filled with a full-width dash.
Namespace Solratra.Zalvaria.Jigyosyo.Print
''' <summary>
''' 保険別上限額設定のCSV作成クラス
''' </summary>
''' <remarks>CSV作成クラス</remarks>
Public Class InsuranceReportWrite


    ''' <summary>
    ''' Folder and file name are passed unchanged to CsvWriter in CreateCsv.
    ''' </summary>
    Private filePath As String

    Private fileName As String

    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub

    ''' <summary>
    ''' ヘッダーのCSV作成
    ''' </summary>
    Public Function GetHead(ByVal subjectYears As String, ByVal insurance As Business.Ledger.MInsurance.TO.Insurance) As ArrayList
        ' The H1 record holds the tag, target years, insurance number, name and type name, then
        ' eight amounts in the order business, support 1 and 2, and care 1 to 5.
        Dim array As ArrayList = New ArrayList
        array.Add("H1")
        array.Add(subjectYears)
        array.Add(insurance.GetInsuranceNo)
        array.Add(insurance.GetInsuranceName)
        array.Add(insurance.GetInsuranceTypeName)

        Dim base As Business.Ledger.MInsurance.TO.InsuranceDivisionPayLimitBase
        base = insurance.GetInsuranceDivisionPayLimitBase()

        array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfJigyoAmount()))
        array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport1Amount()))
        array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport2Amount()))
        array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare1Amount()))
        array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare2Amount()))
        array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare3Amount()))
        array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare4Amount()))
        array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare5Amount()))

        Return array

    End Function

    ''' <summary>
    ''' CSV作成
    ''' </summary>
    Public Sub CreateCsv(ByVal subjectYears As String, ByVal insurance As Business.Ledger.MInsurance.TO.Insurance)

        Dim count As Integer = 0

        Dim recordlist As ArrayList = New ArrayList

        Dim ser As Business.Ledger.MInsurance.TO.InsuranceService

        Dim iPage As Integer = 0
        Dim iTotalPage As Integer = 0

        Dim csv As CsvWriter = New CsvWriter(filePath, fileName)
        ' Total pages is the service count divided by 40, rounded up; for example 85 services give
        ' 85 \ 40 + 1 = 3 pages, while 80 give exactly 2. With no services the count is 0 and no
        ' records are added, though Write is still called.
        If insurance.GetInsuranceServices.Count Mod 40 = 0 Then
            iTotalPage = insurance.GetInsuranceServices.Count / 40
        Else
            iTotalPage = insurance.GetInsuranceServices.Count \ 40 + 1
        End If
        For Each ser In insurance.GetInsuranceServices
            ' A new page starts at counts 0, 40, 80 and so on, so each page repeats the full
            ' header followed by the same total-page record before its details.
            If count Mod 40 = 0 Then
                csv.AddRecord(GetHead(subjectYears, insurance))
                csv.AddRecord(GetPage(iTotalPage))
            End If
            recordlist = GetDetail(ser)
            csv.AddRecord(recordlist)
            count += 1
        Next

        ' Write is called once, after every record has been added.
        csv.Write()

    End Sub

    ''' <summary>
    ''' 明細のCSV作成
    ''' </summary>
    Public Function GetDetail(ByVal service As Business.Ledger.MInsurance.TO.InsuranceService) As ArrayList

        Dim array As ArrayList = New ArrayList
        ' The D1 record holds the tag, service kind code and a fixed dash, then the seven columns
        ' support 1, support 2 and care 1 to 5, then the base service expense rate.
        array.Add("D1")
        array.Add(service.GetServiceKindCode())
        array.Add("－")

        ' For these four kind codes all seven amount columns are dashes and the pay limit base is
        ' not read.
        If service.GetServiceKindCode.Equals("43") OrElse _
               service.GetServiceKindCode.Equals("46") OrElse _
            service.GetServiceKindCode.Equals("61") OrElse _
            service.GetServiceKindCode.Equals("65") Then

            array.Add("－")
            array.Add("－")
            array.Add("－")
            array.Add("－")
            array.Add("－")
            array.Add("－")
            array.Add("－")

        Else

            Dim base As Business.Ledger.MInsurance.TO.InsuranceServiceKindPayLimitBase
            base = service.GetInsuranceServiceKindPayLimitBase()

            ' Kind codes 27, 28, 76 and 77 take the care 1 to 5 amounts before the service type is
            ' checked; for example code 27 shows dashes for both support columns whatever its
            ' service type.
            Select Case service.GetServiceKindCode()
                Case "27", "28", "76", "77"
                    array.Add("－")
                    array.Add("－")
                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare1Amount()))
                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare2Amount()))
                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare3Amount()))
                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare4Amount()))
                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare5Amount()))

                Case Else
                    ' Other codes choose by service type: 1 shows care amounts, 2 shows support
                    ' amounts, and 3 decides again by kind code.
                    Select Case service.GetServiceKind.GetServiceType
                        Case 1
                            array.Add("－")
                            array.Add("－")
                            array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare1Amount()))
                            array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare2Amount()))
                            array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare3Amount()))
                            array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare4Amount()))
                            array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare5Amount()))

                        Case 2
                            array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport1Amount()))
                            array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport2Amount()))
                            array.Add("－")
                            array.Add("－")
                            array.Add("－")
                            array.Add("－")
                            array.Add("－")

                        Case 3
                            ' Under type 3, codes 38, 71 and 72 fill the care columns, while 39
                            ' and 74 fill the support columns.
                            Select Case service.GetServiceKindCode()
                                Case "38", "71", "72"
                                    array.Add("－")
                                    array.Add("－")
                                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare1Amount()))
                                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare2Amount()))
                                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare3Amount()))
                                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare4Amount()))
                                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare5Amount()))

                                Case "39", "74"
                                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport1Amount()))
                                    array.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport2Amount()))
                                    array.Add("－")
                                    array.Add("－")
                                    array.Add("－")
                                    array.Add("－")
                                    array.Add("－")

                            End Select

                    End Select
            End Select

        End If
        ' The final column holds the percent-formatted base service expense rate only when the
        ' service kind allows it to be set; otherwise it holds a dash.
        If service.GetServiceKind.CanSetBseServiceExpenseRate Then
            array.Add(Util.StringConverter.ToPercentZeroToZero(service.GetBaseServiceExpenseRate()))
        Else
            array.Add("－")
        End If
        Return array

    End Function


    ''' <summary>
    ''' ページのCSV作成
    ''' </summary>
    Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList

        Dim array As ArrayList = New ArrayList
        ' The T1 record carries only the total page count, so every page block repeats the same
        ' value.
        array.Add("T1")

        array.Add(iTotalPage)

        Return array

    End Function

End Class
End Namespace
