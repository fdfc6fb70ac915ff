Imports System.IO
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.CarePlan.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.CarePlanRegistrationTarget

''' <summary>
''' ケアプラン（介護予防サービス計画）担当クラス
''' </summary>
''' <remarks>
''' ケアプランは、国保連から届いた介護予防サービス計画の登録対象者一覧のファイルです。伝送通信ソフトが
''' 受信フォルダ ..\kaigo_d\DataRecv\ の下の年月（yyyymm）ごとのフォルダに置く CSVファイル（Shift_JIS）で、
''' ReexaminationManager・ExaminationOutcomePrintController と同じように探して読む。
''' A file holds data records (record kind 2) in the CarePlanRegistrationTarget layout, report
''' kind 1 header or 2 detail; ReceiveData keeps them. The other received files of a month folder
''' are told apart by the style number (column 2) of the header record; the given files don't hold
''' the care-plan list's, so it is set here as ExaminationOutcomePrintController sets those of the
''' result reports (75x1, the next one free). A month counts as loaded when its folder holds such a file.
''' Any exception is logged and wrapped as BusinessException BSN001 (as ReexaminationManager).
''' </remarks>
Public Class CarePlanManager

#Region " 定数定義 "

    ''' <summary>伝送通信ソフトの受信フォルダ（介護フォルダからの相対パス、ReexaminationManagerと同じ）</summary>
    Private Const RECEIVE_DIRECTORY As String = "\..\kaigo_d\DataRecv\"

    ''' <summary>受信ファイル</summary>
    Private Const RECEIVE_FILE_PATTERN As String = "*.csv"

    ''' <summary>様式番号：介護予防サービス計画 登録対象者一覧</summary>
    Public Const STYLE_CARE_PLAN_REGISTRATION As String = "7581"

#End Region

    ' シングルトンパターン（インスタンスは１つ）を採用し、予めインスタンス生成。
    Private Shared singleton As New CarePlanManager()

    ''' <summary>
    ''' （自ら）のインスタンスを返す。
    ''' </summary>
    Public Shared Function GetInstance() As CarePlanManager
        Return singleton
    End Function

    Private Sub New()
    End Sub

    ''' <summary>
    ''' ケアプランを受信している対象年月の一覧を新しい順に返す。
    ''' </summary>
    ''' <returns>対象年月（YYYYMM）のリスト。受信していない場合は空</returns>
    Public Function GetTargetMonths() As IList
        Try
            Dim months As IList = New ArrayList()
            Dim receiveDirectory As New DirectoryInfo(GetReceiveDirectory())
            If Not receiveDirectory.Exists Then
                Return months
            End If

            Dim monthDirectories As DirectoryInfo() = receiveDirectory.GetDirectories()
            Array.Sort(monthDirectories, Function(x, y) String.CompareOrdinal(y.Name, x.Name))
            For Each monthDirectory As DirectoryInfo In monthDirectories
                If ReadCarePlanFiles(monthDirectory.Name).Count > 0 Then
                    months.Add(monthDirectory.Name)
                End If
            Next
            Return months
        Catch ex As Exception
            LogUtil.WriteLog(ex, GetReceiveDirectory())
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        End Try
    End Function

    ''' <summary>
    ''' 対象年月に受信したケアプラン登録明細を保険者番号順（同じ保険者はファイルの順）に返す。
    ''' </summary>
    ''' <param name="targetMonth">対象年月（YYYYMM、受信フォルダの月フォルダ）</param>
    ''' <returns>CarePlanRegistDetail のリスト。ない場合は空</returns>
    Public Function GetRegistDetails(ByVal targetMonth As String) As IList
        Try
            Dim details As New List(Of CarePlanRegistDetail)
            For Each data As ReceiveData In ReadCarePlanFiles(targetMonth)
                For row As Integer = 0 To data.GetDetailCount() - 1
                    Dim detail As New CarePlanRegistDetail()
                    detail.SetInsuranceNo(data.GetDetailData(row, CarePlanTargetDetails.InsuranceNo))
                    detail.SetInsuredNo(data.GetDetailData(row, CarePlanTargetDetails.InsuredNo))
                    detail.SetServiceKindCode(data.GetDetailData(row, CarePlanTargetDetails.ServiceKindCode))
                    detail.SetServiceOfficeNo(data.GetDetailData(row, CarePlanTargetDetails.ServiceOfficeNo))
                    detail.SetServiceStartYM(data.GetDetailData(row, CarePlanTargetDetails.CarePlanStartYm))
                    detail.SetServiceEndYM(data.GetDetailData(row, CarePlanTargetDetails.CarePlanEndYm))
                    details.Add(detail)
                Next
            Next
            Return New ArrayList(details.OrderBy(Function(d) d.GetInsuranceNo(), StringComparer.Ordinal).ToList())
        Catch ex As Exception
            LogUtil.WriteLog(ex, targetMonth)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        End Try
    End Function

#Region "共通処理"

    ''' <summary>
    ''' 伝送通信ソフトの受信フォルダを取得する
    ''' </summary>
    Private Function GetReceiveDirectory() As String
        Return ApplicationInfo.GetInstance().GetKaigoPath() & RECEIVE_DIRECTORY
    End Function

    ''' <summary>
    ''' 月フォルダのケアプランのファイルを、ファイル名の順に読む
    ''' </summary>
    ''' <param name="targetMonth">対象年月（月フォルダ）</param>
    ''' <returns>ファイルごとの ReceiveData のリスト</returns>
    Private Function ReadCarePlanFiles(ByVal targetMonth As String) As IList
        Dim carePlans As IList = New ArrayList()
        Dim files As FileInfo() = New DirectoryInfo(GetReceiveDirectory() & targetMonth).GetFiles(RECEIVE_FILE_PATTERN)
        Array.Sort(files, Function(x, y) String.CompareOrdinal(x.Name, y.Name))
        For Each file As FileInfo In files
            Dim data As New ReceiveData
            Dim styleNo As String = Nothing
            For Each line As String In System.IO.File.ReadAllLines(file.FullName, Encoding.GetEncoding("Shift_JIS"))
                ' 項目ごとに前後の空白と「"」を外す（ReexaminationManagerと同じ）
                Dim items As String() = line.Split(","c)
                For i As Integer = 0 To items.Length - 1
                    items(i) = items(i).Trim().Trim(""""c)
                Next
                data.AddRecord(items)
                ' 最初のヘッダーレコードの様式番号（列0:レコード種別、列2:様式番号、列3:帳票種別）
                If styleNo Is Nothing AndAlso items.Length >= 4 AndAlso Val(items(0)) = ReceiveData.DATA_RECORD _
                        AndAlso Val(items(3)) = ReceiveData.HEADER_RECORD Then
                    styleNo = items(CarePlanTargetHeaders.StyleNo)
                End If
            Next
            If STYLE_CARE_PLAN_REGISTRATION.Equals(styleNo) Then
                carePlans.Add(data)
            End If
        Next
        Return carePlans
    End Function

#End Region

End Class
