' Holds one billing month's sender-side invoice data in sorted lists and writes it out as a CSV
' claim file. This class only reads the lists. As Protected members of a MustInherit class, they
' are left for derived classes to fill. The getters return them as value lists in key order, and
' GetIdentificationNos groups invoices by style number. SetClaimYear must be called before
' CreateCSVFile, because the header and the file generation both read claimYear. The file holds
' one header-prefixed line per invoice info, followed by the aggregate CSV strings supplied
' through SetInvoiceCsvData.
Imports System.Collections
Imports Solratra.Zalvaria.Jigyosyo.Business.Common.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Sender

    ''' <summary>
    ''' 請求データに関する情報を保持する抽象クラス.
    ''' </summary>
    ''' 
    Public MustInherit Class AbstractSenderInvoiceInfo
        Implements ISenderInvoiceInfo
#Region "インスタンス変数"

        ''' <summary>請求年月クラス.</summary>
        Protected claimYear As Business.Sender.TO.ClaimYear

        ''' <summary>請求情報クラスのリスト.</summary>
        Protected invoiceInfoList As SortedList = New SortedList

        ''' <summary>様式第一号及び様式七号集計結果.</summary>
        Protected iAndI7Info As InvoiceAndInvoiceSevenInfo = New InvoiceAndInvoiceSevenInfo

        ''' <summary>様式第三号の三(創設準備用)及び様式七号集計結果.</summary>
        Protected soIAndI73Info As InvoiceAndInvoiceSevenInfo = New InvoiceAndInvoiceSevenInfo

        ''' <summary>様式第一号集計TOのリスト.</summary>
        Protected invoiceStyleList As SortedList = New SortedList

        ''' <summary>様式第七号集計クラスリスト.</summary>
        Protected invoiceSevenStyleList As SortedList = New SortedList

        ''' <summary>CSVファイル作成用データリスト.</summary>
        Protected invoiceAndInvoiceSevenCSVList As IList = New ArrayList
#End Region

#Region "請求年月(+送信日)関連"
        ''' <summary>
        ''' 請求年月(と送信日を含む)を設定する.
        ''' </summary>
        ''' <param name="claimYear">請求年月(と送信日を含む)</param>
        ''' 
        Public Sub SetClaimYear(ByVal claimYear As ClaimYear) Implements ISenderInvoiceInfo.SetClaimYear
            ' This must be set before CreateCSVFile or GetInvoiceInfoHeader runs, since both call
            ' methods on claimYear.
            Me.claimYear = claimYear
        End Sub

        ''' <summary>
        ''' 請求年月(と送信日を含む)を取得する.
        ''' </summary>
        ''' <returns>請求年月(と送信日を含む)</returns>
        ''' 
        Public Function GetClaimYear() As ClaimYear Implements ISenderInvoiceInfo.GetClaimYear
            Return claimYear
        End Function
#End Region

#Region "集計結果取得"
        ''' <summary>
        ''' 様式第一号及び様式七号集計結果を取得する.
        ''' </summary>
        ''' <returns>様式第一号及び様式七号集計結果</returns>
        ''' 
        Public Function GetInvoiceAndInvoiceSevenInfo() As InvoiceAndInvoiceSevenInfo Implements ISenderInvoiceInfo.GetInvoiceAndInvoiceSevenInfo
            Return iAndI7Info
        End Function

        ''' <summary>
        ''' 様式第三号の三(創設準備用)及び様式七号集計結果を取得する.
        ''' </summary>
        ''' <returns>様式第二号の三(創設準備用)及び様式七号集計結果</returns>
        ''' 
        Public Function GetSOInvoiceAndInvoiceSevenInfo() As InvoiceAndInvoiceSevenInfo Implements ISenderInvoiceInfo.GetSOInvoiceAndInvoiceSevenInfo
            Return soIAndI73Info
        End Function
#End Region

#Region "請求関連情報取得・生成"
        ''' <summary>
        ''' 請求情報クラスのリストを取得する.
        ''' </summary>
        ''' <returns>請求情報クラスのリスト</returns>
        ''' 
        Public Function GetInvoiceInfoList() As IList Implements ISenderInvoiceInfo.GetInvoiceInfoList
            ' GetValueList returns a read-only view whose values follow the sort order of the
            ' keys, and it reflects later changes to the underlying SortedList.
            Return invoiceInfoList.GetValueList
        End Function

        ''' <summary>
        ''' 様式第一号(ダミー様式を除く)クラスのリストを取得する.
        ''' </summary>
        ''' <returns>様式第一号(ダミー様式を除く)クラスのリスト</returns>
        ''' 
        Public Function GetAllInvoiceStyles() As IList Implements ISenderInvoiceInfo.GetAllInvoiceStyles
            Return invoiceStyleList.GetValueList
        End Function

        ''' <summary>
        ''' 指定の様式記号番号に該当する様式第一号クラス(ダミー様式を除く)のリストを取得する.
        ''' </summary>
        ''' <param name="styleNo">様式記号番号</param>
        ''' <returns>様式第一号クラス(ダミー様式を除く)のリスト</returns>
        ''' 
        Public Function GetInvoiceStyles(ByVal styleNo As String) As IList Implements ISenderInvoiceInfo.GetInvoiceStyles
            Dim invoices As IList = New ArrayList
            ' This is a linear scan that keeps the key order of invoiceStyleList and uses an
            ' exact, case-sensitive string match. It returns an empty list when no style number
            ' matches.
            For Each inv As Invoice.IStyleInvoice In invoiceStyleList.GetValueList
                Dim info As Invoice.TO.BasicInfo = inv.GetBasicInfo
                If info.GetStyleNo.Equals(styleNo) Then
                    invoices.Add(inv)
                End If
            Next
            Return invoices
        End Function

        ''' <summary>
        ''' 識別番号クラスのリストを取得する.
        ''' </summary>
        ''' <returns>識別番号クラスのリスト</returns>
        ''' 
        Public Function GetIdentificationNos() As IList Implements ISenderInvoiceInfo.GetIdentificationNos

            ' Keying by style number yields one IdentificationNo per distinct style, sorted by
            ' style number rather than invoice order. For example, invoices with styles "21", "11"
            ' and "21" give two entries, "11" first and then "21".
            Dim list As New SortedList

            For Each inv As Invoice.IStyleInvoice In invoiceStyleList.GetValueList

                '様式記号番号取得
                Dim info As Invoice.TO.BasicInfo = inv.GetBasicInfo

                ' Only the first invoice seen for a style number supplies the service month for
                ' the lookup. Later invoices with the same style number are skipped even if their
                ' month differs.
                If Not list.Contains(info.GetStyleNo) Then
                    '識別番号情報の取得.
                    Dim ino As IdentificationNo = IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(info.GetStyleNo, info.GetServiceYmm)

                    ' SortedList.Add throws on a duplicate key, and the Contains check above
                    ' prevents that.
                    list.Add(info.GetStyleNo, ino)
                End If
            Next

            Return list.GetValueList
        End Function

        ''' <summary>
        ''' 様式第七号クラスのリストを取得する.
        ''' </summary>
        ''' <returns>様式第七号クラスのリスト</returns>
        ''' 
        Public Function GetInvoiceSevenStyles() As IList Implements ISenderInvoiceInfo.GetInvoiceSevenStyles
            Return invoiceSevenStyleList.GetValueList
        End Function

        ''' <summary>
        ''' CSVファイル作成用データリスト(明細・様式第七号のレコード)を取得する.
        ''' </summary>
        ''' <returns>CSVファイル作成用データリスト</returns>
        Public Function GetInvoiceCsvData() As ArrayList
            ' The same list object is returned rather than a copy, so changes made through it
            ' alter what CreateCSVFile writes.
            Return CType(invoiceAndInvoiceSevenCSVList, ArrayList)
        End Function

        ''' <summary>
        ''' CSVファイル作成用データリストを設定する(CreateCSVFileが書き出す).
        ''' </summary>
        ''' <param name="csvData">CSVファイル作成用データリスト</param>
        Public Sub SetInvoiceCsvData(ByVal csvData As ArrayList)
            ' This replaces the whole list. CreateCSVFile reads whatever list is held at the
            ' moment it is called.
            invoiceAndInvoiceSevenCSVList = csvData
        End Sub

        ''' <summary>
        ''' CSVファイルを作成する.
        ''' </summary>
        ''' <param name="medium">媒体</param>
        ''' <param name="compression">圧縮指定</param>
        ''' <returns>CSVファイル作成の成否</returns>
        ''' 
        Public Function CreateCSVFile(ByVal medium As String, _
                                      ByVal compression As Boolean) As Boolean Implements ISenderInvoiceInfo.CreateCSVFile

            ' Line order in the file is all invoice lines first, in the key order of
            ' invoiceInfoList, then the aggregate records in their list order.
            Dim csvData As IList = New ArrayList
            For Each key As String In Me.invoiceInfoList.Keys
                Dim inv As Business.Sender.TO.InvoiceInfo = Me.invoiceInfoList.Item(key)

                'ヘッダー及び明細データをCSV化して設定する
                csvData.Add(GetInvoiceInfoHeader() & inv.GetCsvData())
            Next

            '集計該当データにて設定する
            For Each iis As String In invoiceAndInvoiceSevenCSVList
                ' For Each converts each element to String, so the list set through
                ' SetInvoiceCsvData is expected to hold strings.
                csvData.Add(iis)
            Next

            'CSVファイルの生成
            Dim csvFC As New CSVFileCreator
            ' The output location comes from the work office directory and the claim file name
            ' held by claimYear. The result passed back is CSVFileCreator's success flag.
            Return csvFC.GenerateFile(claimYear, csvData, SenderApplicationInfo.GetWorkOfficeDirectory, claimYear.CreationClaimFileName, medium, compression)

        End Function

        '請求情報(明細)ヘッダー部の取得.
        Private Function GetInvoiceInfoHeader() As String
            Dim header As String = String.Empty

            ' Only exchange info identification number "7111" selects style "01". Any other value
            ' selects style "26", and both lookups use claimYear's service month.
            If claimYear.GetExchangeInfoIdentificationNo = "7111" Then
                '交換情報識別番号<7111>の場合
                header = CSVUtil.ToCSV(IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo("01", claimYear.GetServiceMonth).GetNo)
            Else
                '交換情報識別番号<7111>以外の場合
                header = CSVUtil.ToCSV(IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo("26", claimYear.GetServiceMonth).GetNo)
            End If

            ' The header is three CSV fields joined in fixed order: the looked-up identification
            ' number, the service month and the office number.
            Return header + _
                CSVUtil.ToCSV(claimYear.GetServiceMonth) + _
                CSVUtil.ToCSV(claimYear.GetOfficeNo)
        End Function
#End Region

    End Class

End Namespace
