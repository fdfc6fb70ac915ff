' Prints an insurer master sheet. InsuranceReportPrint has InsuranceReportWrite write
' Insurance.csv under the application's Report folder, then prints it with the Insurance.xml
' layout. The writer walks the insurer's services in groups of 40 and, before each group, emits an
' H1 header followed by a T1 record holding the total page count. The H1 header carries the
' subject year, insurer data, pay-limit amounts or blanks depending on insurer type, and the end
' month. D1 records, one per service, are written only for insurer type code "1". Each holds the
' service kind code, a dash, the limit columns chosen by service kind and type, and the base
' service expense rate.
Namespace Print
Public Class InsuranceReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' subjectYears is only echoed into the header; the CSV must be created before DoReportPrint
    ''' reads Insurance.csv.
    ''' </summary>
    Public Sub Print(ByVal subjectYears As String, ByVal hokensya As Business.Ledger.MInsurance.TO.Insurance)


        Dim obj As New InsuranceReportWrite(Application.StartupPath & "\Report", "Insurance.csv")
        obj.CreateCsv(subjectYears, hokensya)
        DoReportPrint(Application.StartupPath & "\Report\Insurance.xml", _
            Application.StartupPath & "\Report\Insurance.csv", 1, "l")

    End Sub

End Class

Public Class InsuranceReportWrite

    Private filePath As String
    Private fileName As String

    Public Sub New(ByVal path As String, ByVal file As String)

        Me.filePath = path
        Me.fileName = file

    End Sub

    'ヘッダー情報の取得
    Public Function GetHead(ByVal subjectYears As String, ByVal insurance As Business.Ledger.MInsurance.TO.Insurance) As System.Collections.ArrayList

        ' The H1 record is positional: type, subject year, insurer number, name and type name, the
        ' limit block, then the end month.
        Dim Line As New ArrayList

        '分類
        Line.Add("H1")

        '対象年
        Line.Add(subjectYears)

        '保険者番号
        Line.Add(insurance.GetInsuranceNo)

        '保険者名
        Line.Add(insurance.GetInsuranceName)

        '保険者種類
        Line.Add(insurance.GetInsuranceTypeName)

        ' The type code picks the limit block: "1" adds eight amounts from the division pay-limit
        ' base, and "2" or "3" adds eight empty strings so the end-month column keeps its
        ' position. Any other code adds neither, so the end month follows the type name directly.
        If insurance.GetInsuranceTypeCode.Equals("1") Then

            Dim base As Business.Ledger.MInsurance.TO.InsuranceDivisionPayLimitBase = insurance.GetInsuranceDivisionPayLimitBase

            '事業対象者限度額
            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfJigyoAmount))

            '要支援1限度額
            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport1Amount))

            '要支援2限度額
            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport2Amount))

            '要介護1限度額
            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare1Amount))

            '要介護2限度額
            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare2Amount))

            '要介護3限度額
            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare3Amount))

            '要介護4限度額
            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare4Amount))

            '要介護5限度額
            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare5Amount))

        ElseIf insurance.GetInsuranceTypeCode.Equals("2") OrElse insurance.GetInsuranceTypeCode.Equals("3") Then

            Line.Add("")
            Line.Add("")
            Line.Add("")
            Line.Add("")
            Line.Add("")
            Line.Add("")
            Line.Add("")
            Line.Add("")

        End If

        '加入終月
        If insurance.GetEndMonth.Equals("999999") Then
            ' An end month of "999999" is printed as an empty column; any other value is converted
            ' with ToJapaneseMonth.
            Line.Add("")
        Else
            Line.Add(Util.DateUtil.ToJapaneseMonth(insurance.GetEndMonth))
        End If

        Return Line

    End Function

    'csvファイルの作成
    Public Sub CreateCsv(ByVal subjectYears As String, ByVal insurance As Business.Ledger.MInsurance.TO.Insurance)

        Dim records As New ArrayList
        Dim count As Integer = 0
        Dim page As Integer = 0
        Dim Csv As New CsvWriter(filePath, fileName)

        ' Total pages is the service count divided by 40 and rounded up: 80 services give 80 / 40
        ' = 2, 85 give 85 \ 40 + 1 = 3, and 0 give 0. The exact-multiple branch uses / but always
        ' yields a whole number, so storing it in page loses nothing.
        If insurance.GetInsuranceServices.Count Mod 40 = 0 Then
            page = insurance.GetInsuranceServices.Count / 40
        Else
            page = insurance.GetInsuranceServices.Count \ 40 + 1
        End If

        For Each service As Business.Ledger.MInsurance.TO.InsuranceService In insurance.GetInsuranceServices

            ' An H1 and T1 pair precedes services 0, 40, 80 and so on, so each page of up to 40
            ' details starts with the same header and the same total page count. With no services
            ' the loop body never runs and nothing is added before Write.
            If count Mod 40 = 0 Then

                'ヘッダー部出力
                Csv.AddRecord(GetHead(subjectYears, insurance))
                Csv.AddRecord(GetPage(page))

            End If

            ' Details are added only for type "1"; for other types the loop still emits one header
            ' pair per 40 services, without D1 records.
            If insurance.GetInsuranceTypeCode.Equals("1") Then

                '明細部出力
                Csv.AddRecord(GetDetail(service))

            End If
            ' count advances for every service whatever the insurer type, so header placement
            ' depends only on the service index.
            count = count + 1

        Next

        Csv.Write()

    End Sub

    '明細部
    Public Function GetDetail(ByVal service As Business.Ledger.MInsurance.TO.InsuranceService) As System.Collections.ArrayList

        ' Builds one D1 record: the service kind code, a dash, the limit columns, and finally the
        ' rate column.
        Dim Line As New ArrayList


        Line.Add("D1")
        Line.Add(service.GetServiceKindCode)
        Line.Add("－")
        ' Kinds 43, 46, 61 and 65 skip the limit lookup entirely and get seven dashes in the Else
        ' branch.
        If Not (service.GetServiceKindCode.Equals("43") OrElse service.GetServiceKindCode.Equals("46") OrElse _
            service.GetServiceKindCode.Equals("61") OrElse service.GetServiceKindCode.Equals("65")) Then

            Dim base As Business.Ledger.MInsurance.TO.InsuranceServiceKindPayLimitBase = service.GetInsuranceServiceKindPayLimitBase


            Select Case service.GetServiceKindCode
                ' Kinds 27, 28, 76 and 77 are decided by code before the service type is
                ' consulted: two dashes, then the care 1 to 5 amounts in the next five columns.
                Case "27", "28", "76", "77"
                    '事業対象者限度額
                    Line.Add("－")

                    '要支援1限度額
                    Line.Add("－")

                    '要支援2限度額
                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare1Amount))

                    '要介護1限度額
                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare2Amount))

                    '要介護2限度額
                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare3Amount))

                    '要介護3限度額
                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare4Amount))

                    '要介護4限度額
                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare5Amount))

                Case Else

                    ' For other kinds the service type decides. SHOKUJI uses the same two-dash,
                    ' care 1 to 5 layout, SOUDAN puts the support 1 and 2 amounts first and dashes
                    ' the other five, and KAIGO is split again by kind code. Any other type, or a
                    ' KAIGO kind not listed, adds no limit columns, so the rate column follows the
                    ' dash directly.
                    Select Case service.GetServiceKind.GetServiceType

                        Case Business.Master.TO.ServiceType.SHOKUJI
                            '事業対象者限度額
                            Line.Add("－")

                            '要支援1限度額
                            Line.Add("－")

                            '要支援2限度額
                            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare1Amount))

                            '要介護1限度額
                            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare2Amount))

                            '要介護2限度額
                            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare3Amount))

                            '要介護3限度額
                            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare4Amount))

                            '要介護4限度額
                            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare5Amount))

                        Case Business.Master.TO.ServiceType.SOUDAN

                            '事業対象者限度額
                            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport1Amount))

                            '要支援1限度額
                            Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport2Amount))

                            '要支援2限度額
                            Line.Add("－")

                            '要介護1限度額
                            Line.Add("－")

                            '要介護2限度額
                            Line.Add("－")

                            '要介護3限度額
                            Line.Add("－")

                            '要介護4限度額
                            Line.Add("－")

                        Case Business.Master.TO.ServiceType.KAIGO


                            ' Within KAIGO, kinds 38, 71, 72 and 78 take the care-level layout,
                            ' and kinds 39 and 74 take the support-level layout.
                            Select Case service.GetServiceKindCode

                                Case "38", "71", "72", "78"

                                    '事業対象者限度額
                                    Line.Add("－")

                                    '要支援1限度額
                                    Line.Add("－")

                                    '要支援2限度額
                                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare1Amount))

                                    '要介護1限度額
                                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare2Amount))

                                    '要介護2限度額
                                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare3Amount))

                                    '要介護3限度額
                                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare4Amount))

                                    '要介護4限度額
                                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfCare5Amount))


                                Case "39", "74"

                                    '事業対象者限度額
                                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport1Amount))

                                    '要支援1限度額
                                    Line.Add(Util.StringConverter.ToCommaEditZeroToZero(base.GetNeedOfSupport2Amount))

                                    '要支援2限度額
                                    Line.Add("－")

                                    '要介護1限度額
                                    Line.Add("－")

                                    '要介護2限度額
                                    Line.Add("－")

                                    '要介護3限度額
                                    Line.Add("－")

                                    '要介護4限度額
                                    Line.Add("－")


                                Case Else

                            End Select

                        Case Else

                    End Select

            End Select

        Else

            '事業対象者限度額
            Line.Add("－")

            '要支援1限度額
            Line.Add("－")

            '要支援2限度額
            Line.Add("－")

            '要介護1限度額
            Line.Add("－")

            '要介護2限度額
            Line.Add("－")

            '要介護3限度額
            Line.Add("－")

            '要介護4限度額
            Line.Add("－")

        End If

        ' The rate column holds GetBaseServiceExpenseRate formatted by ToPercentZeroToZero only
        ' when the service kind allows a rate; otherwise it holds a dash.
        If service.GetServiceKind.CanSetBseServiceExpenseRate() Then
            Line.Add(Util.StringConverter.ToPercentZeroToZero(service.GetBaseServiceExpenseRate()))
        Else
            Line.Add("－")
        End If

        Return Line

    End Function

    'ページ部
    Public Function GetPage(ByVal iTotalPage As Integer) As System.Collections.ArrayList

        ' T1 record carrying the total page count from CreateCsv; it is always written directly
        ' after an H1 header.
        Dim Line As New ArrayList

        Line.Add("T1")
        Line.Add(iTotalPage)

        Return Line

    End Function

End Class
End Namespace
