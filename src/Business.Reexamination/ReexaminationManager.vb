Imports System.IO
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.UnitageNotificationDefinition

''' <summary>
''' 再審査担当クラス
''' </summary>
''' <remarks>
''' 再審査申立（T3SAI01）の登録・削除・一覧と、国保連から届いた増減単位数通知書の読込みを行う。
''' Singletonパターンのクラスです。
''' 増減単位数通知書は、伝送通信ソフトの受信フォルダ（データ作成フォルダ ..\kaigo_d\DataSend\ と
''' 同じ場所の ..\kaigo_d\DataRecv\）の下に、実請求年月（yyyymm）ごとのフォルダに置かれた
''' CSVファイル（Shift_JIS）です:  DataRecv\&lt;実請求年月&gt;\&lt;帳票ファイル名&gt;.csv
''' The month folder and the file name are the TargetYM and FileName of the headers and details
''' (they have no column in the file), so ReexaminationController finds the details of a header by
''' both. Each file holds one notice in the UnitageNotificationDefinition layout: data records
''' (record kind 2) whose report kind is 1 (header) or 2 (detail); ReceiveData keeps them.
''' The claim unitage has no column either: it is the service unitage of the office's invoice
''' details (T3MEI01) for the same service, claimed in the examination month; the fixed unitage is
''' the claim unitage plus the change in units, as the screen explains (請求単位数＋増減単位数).
''' Each method opens its own connection and closes it in Finally. DAOException passes through;
''' any other exception is logged and wrapped as BusinessException BSN001 (as OfficeLedger).
''' </remarks>
Public Class ReexaminationManager

#Region " 定数定義 "

    ''' <summary>伝送通信ソフトの受信フォルダ（介護フォルダからの相対パス）</summary>
    Private Const RECEIVE_DIRECTORY As String = "\..\kaigo_d\DataRecv\"

    ''' <summary>増減単位数通知書のファイル</summary>
    Private Const RECEIVE_FILE_PATTERN As String = "*.csv"

    ''' <summary>様式番号：単位数お知らせ（増減単位数通知書。受信フォルダには他の帳票のファイルもある）</summary>
    Private Const STYLE_UNITAGE_NOTIFICATION As String = "7551"

#End Region

    ' シングルトンパターン（インスタンスは１つ）を採用し、予めインスタンス生成。
    Private Shared singleton As New ReexaminationManager()

    ''' <summary>
    ''' （自ら）のインスタンスを返す。
    ''' </summary>
    ''' <returns>（自ら）のインスタンス</returns>
    Public Shared Function GetInstance() As ReexaminationManager
        ' The instance is created eagerly by the Shared field initializer, so every caller uses
        ' the same stateless manager.
        Return singleton
    End Function

    ''' <summary>
    ''' コンストラクタは、インスタンスが生成されないようにする。
    ''' </summary>
    Private Sub New()
    End Sub

#Region "増減単位数通知書"

    ''' <summary>
    ''' 受信した全ての増減単位数通知書のヘッダーを取得する。
    ''' </summary>
    ''' <returns>ヘッダー（UnitageNotificationHeader）のリスト。実請求年月の新しい順、同じ月はファイル名順。
    ''' 受信フォルダがない場合は空のリスト</returns>
    Public Function GetExaminationYMs() As IList
        ' Any failure is logged with the receive folder path and rethrown as BusinessException
        ' BSN001, including a failure while reading any one file.
        Try
            Dim headers As IList = New ArrayList()
            ' The path is the kaigo path with "\..\kaigo_d\DataRecv\" appended. For a kaigo path
            ' of <root>\kaigo, this resolves to the sibling folder <root>\kaigo_d\DataRecv\.
            Dim receiveDirectory As New DirectoryInfo(GetReceiveDirectory())
            ' A missing receive folder is not an error; the caller gets an empty list.
            If Not receiveDirectory.Exists Then
                Return headers
            End If

            Dim monthDirectories As DirectoryInfo() = receiveDirectory.GetDirectories()
            ' Folder names are compared ordinally in reverse. Names in yyyymm form all have six
            ' digits, so character order equals time order and the newest month comes first.
            Array.Sort(monthDirectories, Function(x, y) String.CompareOrdinal(y.Name, x.Name))
            For Each monthDirectory As DirectoryInfo In monthDirectories
                ' Only .csv files directly inside each month folder are read. Deeper subfolders
                ' are not scanned.
                Dim files As FileInfo() = monthDirectory.GetFiles(RECEIVE_FILE_PATTERN)
                ' Within a month, files are sorted by an ordinal, case-sensitive, ascending
                ' comparison of their names.
                Array.Sort(files, Function(x, y) String.CompareOrdinal(x.Name, y.Name))
                For Each file As FileInfo In files
                    ' Each csv is read in full before its style number is checked, so files for
                    ' other forms cost a full read too.
                    Dim data As ReceiveData = ReadReceiveData(monthDirectory.Name, file.Name)
                    ' The constant sits on the left of Equals, so a missing style number gives
                    ' False instead of throwing.
                    If STYLE_UNITAGE_NOTIFICATION.Equals(data.GetHeaderData(UnitageNotificationHeaders.StyleNo)) Then
                        headers.Add(AssembleHeader(data, monthDirectory.Name, file.Name))
                    End If
                Next
            Next
            Return headers
        Catch ex As Exception
            LogUtil.WriteLog(ex, GetReceiveDirectory())
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        End Try
    End Function

    ''' <summary>
    ''' 審査年月の増減単位数通知書のヘッダーを取得する。
    ''' </summary>
    ''' <param name="examinationYM">審査年月（yyyymm）</param>
    ''' <returns>ヘッダー（UnitageNotificationHeader）のリスト</returns>
    Public Function GetUnitageNotificationHeaders(ByVal examinationYM As String) As IList
        ' Each call rescans the whole receive folder through GetExaminationYMs. Filtering uses the
        ' examination month from each file's header, not the month folder name.
        Dim headers As IList = New ArrayList()
        For Each header As UnitageNotificationHeader In GetExaminationYMs()
            ' This is an exact string comparison, so examinationYM must be in the same yyyymm text
            ' form as the file.
            If header.GetExaminationYM().Equals(examinationYM) Then
                headers.Add(header)
            End If
        Next
        Return headers
    End Function

    ''' <summary>
    ''' 増減単位数通知書の明細を取得する。
    ''' </summary>
    ''' <param name="targetYM">実請求年月（受信フォルダの月フォルダ）</param>
    ''' <param name="fileName">帳票ファイル名</param>
    ''' <returns>明細（UnitageNotificationDetail）のリスト（請求単位数・確定単位数付き）</returns>
    Public Function GetUnitageNotifications(ByVal targetYM As String, ByVal fileName As String) As IList
        ' The connection is opened before the Try block, so a failure to open it is not wrapped as
        ' BSN001 and Finally does not run.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' The file is read again and its header rebuilt so that each detail gets the office
            ' number and examination month that FindClaimUnitage filters on.
            Dim data As ReceiveData = ReadReceiveData(targetYM, fileName)
            Dim header As UnitageNotificationHeader = AssembleHeader(data, targetYM, fileName)
            Dim dao As IReexaminationDAO = ReexaminationDAOFactory.GetReexaminationDAO()

            Dim details As IList = New ArrayList()
            ' A file with no detail records gives an empty list. Every claim-unitage query runs on
            ' this one connection.
            For row As Integer = 0 To data.GetDetailCount() - 1
                Dim detail As UnitageNotificationDetail = AssembleDetail(data, row, header)
                ' 確定単位数 = 請求単位数 + 増減単位数
                Dim claimUnitage As Long = dao.FindClaimUnitage(con, detail)
                detail.SetClaimUnitage(CStr(claimUnitage))
                ' Val reads the leading number of the text and treats "" as 0, and CLng rounds the
                ' Double result. For example, a claim unitage of 1000 and a change of "-120" give
                ' a fixed unitage of 880.
                detail.SetFixationUnitage(CStr(claimUnitage + CLng(Val(detail.GetFluctuationUnitage()))))
                details.Add(detail)
            Next
            Return details
        Catch ex As DAOException
            ' DAOException is rethrown without logging because the DAO has already logged it.
            Throw ex
        Catch ex1 As Exception
            LogUtil.WriteLog(ex1, targetYM & "\" & fileName)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            ' Finally closes the connection on success and on every exception path after it was
            ' opened.
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

#End Region

#Region "再審査申立"

    ''' <summary>
    ''' ログイン中の事業所の未送信の再審査申立を全て取得する。
    ''' </summary>
    ''' <returns>再審査申立（ReexaminationRequest）のリスト</returns>
    Public Function GetReexaminations() As IList
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            ' Only requests of the logged-in office are listed, whatever office other requests
            ' belong to.
            Dim officeNo As String = OfficeLedger.GetInstance().GetLoginOffice().GetOfficeNo()
            Return ReexaminationDAOFactory.GetReexaminationDAO().FindUntransmissionReexaminations(con, officeNo)
        Catch ex As DAOException
            Throw ex
        Catch ex1 As Exception
            LogUtil.WriteLog(ex1, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 再審査申立を登録する。
    ''' </summary>
    ''' <param name="reexamination">再審査申立</param>
    Public Sub RegistReexamination(ByVal reexamination As ReexaminationRequest)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing
        Try
            ' The insert runs in its own transaction and is committed only after it succeeds. A
            ' duplicate key comes back as DAOException, and the transaction is rolled back before
            ' that exception is rethrown.
            tran = con.BeginTransaction()
            ReexaminationDAOFactory.GetReexaminationDAO().InsertReexamination(tran, reexamination)
            tran.Commit()
        Catch ex As DAOException
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            tran.Rollback()
            LogUtil.WriteLog(ex1, reexamination)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 再審査申立を削除する。
    ''' </summary>
    ''' <param name="reexamination">再審査申立</param>
    Public Sub RemoveReexamination(ByVal reexamination As ReexaminationRequest)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing
        Try
            tran = con.BeginTransaction()
            ' A delete that matches no row still commits, since the DAO does not report the
            ' affected count.
            ReexaminationDAOFactory.GetReexaminationDAO().DeleteReexamination(tran, reexamination)
            tran.Commit()
        Catch ex As DAOException
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            tran.Rollback()
            LogUtil.WriteLog(ex1, reexamination)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub

#End Region

#Region "共通処理"

    ''' <summary>
    ''' 伝送通信ソフトの受信フォルダを取得する
    ''' </summary>
    Private Function GetReceiveDirectory() As String
        ' The relative part begins with "\", so the kaigo path is expected without a trailing
        ' separator.
        Return ApplicationInfo.GetInstance().GetKaigoPath() & RECEIVE_DIRECTORY
    End Function

    ''' <summary>
    ''' 増減単位数通知書のファイルを読む（項目ごとに前後の空白と「"」を外す）
    ''' </summary>
    ''' <param name="targetYM">実請求年月（月フォルダ）</param>
    ''' <param name="fileName">帳票ファイル名</param>
    Private Function ReadReceiveData(ByVal targetYM As String, ByVal fileName As String) As ReceiveData
        Dim data As New ReceiveData
        ' The whole file is read at once as Shift_JIS, from the path formed by the receive folder,
        ' the month folder, "\" and the file name.
        Dim lines As String() = File.ReadAllLines(GetReceiveDirectory() & targetYM & "\" & fileName, Encoding.GetEncoding("Shift_JIS"))
        For Each line As String In lines
            Dim items As String() = line.Split(","c)
            For i As Integer = 0 To items.Length - 1
                ' Spaces are trimmed first, so quotes that were padded outside become the outer
                ' characters and are then stripped. Spaces inside the quotes stay: ` " ab " `
                ' becomes " ab ".
                items(i) = items(i).Trim().Trim(""""c)
            Next
            ' Every line is passed on, including blank ones, which become a single empty item.
            data.AddRecord(items)
        Next
        Return data
    End Function

    ''' <summary>
    ''' ヘッダーレコードからヘッダーを組み立てる
    ''' </summary>
    Private Function AssembleHeader(ByVal data As ReceiveData, ByVal targetYM As String, ByVal fileName As String) As UnitageNotificationHeader
        ' Header values are kept as the raw strings from the file. TargetYM and FileName come from
        ' the parameters because the file has no columns for them.
        Dim header As New UnitageNotificationHeader
        header.SetStyleNo(data.GetHeaderData(UnitageNotificationHeaders.StyleNo))
        header.SetReportKind(data.GetHeaderData(UnitageNotificationHeaders.ReportKind))
        header.SetOfficeNo(data.GetHeaderData(UnitageNotificationHeaders.OfficeNo))
        header.SetOfficeName(data.GetHeaderData(UnitageNotificationHeaders.OfficeName))
        header.SetExaminationYM(data.GetHeaderData(UnitageNotificationHeaders.ExaminationYM))
        header.SetCreateYMD(data.GetHeaderData(UnitageNotificationHeaders.CreateYMD))
        header.SetPage(data.GetHeaderData(UnitageNotificationHeaders.Page))
        header.SetInsuranceAssociationName(data.GetHeaderData(UnitageNotificationHeaders.InsuranceAssociationName))
        header.SetCommitteeName(data.GetHeaderData(UnitageNotificationHeaders.CommitteeName))
        header.SetInformativeMatter(data.GetHeaderData(UnitageNotificationHeaders.InformativeMatter))
        header.SetTargetYM(targetYM)
        header.SetFileName(fileName)
        Return header
    End Function

    ''' <summary>
    ''' 明細レコードから明細を組み立てる（事業所番号・審査年月はヘッダーから）
    ''' </summary>
    Private Function AssembleDetail(ByVal data As ReceiveData, ByVal row As Integer, ByVal header As UnitageNotificationHeader) As UnitageNotificationDetail
        ' Style number, report kind and service fields come from the detail record at the given
        ' row index.
        Dim detail As New UnitageNotificationDetail
        detail.SetStyleNo(data.GetDetailData(row, UnitageNotificationDetails.StyleNo))
        detail.SetReportKind(data.GetDetailData(row, UnitageNotificationDetails.ReportKind))
        detail.SetInsuranceNo(data.GetDetailData(row, UnitageNotificationDetails.InsuranceNo))
        detail.SetInsuredNo(data.GetDetailData(row, UnitageNotificationDetails.InsuredNo))
        detail.SetUserName(data.GetDetailData(row, UnitageNotificationDetails.UserName))
        detail.SetServiceYM(data.GetDetailData(row, UnitageNotificationDetails.ServiceYM))
        detail.SetServiceKindCode(data.GetDetailData(row, UnitageNotificationDetails.ServiceKindCode))
        detail.SetServiceItemCode(data.GetDetailData(row, UnitageNotificationDetails.ServiceItemCode))
        detail.SetFluctuationUnitage(data.GetDetailData(row, UnitageNotificationDetails.FluctuationUnitage))
        detail.SetAssessmentReason(data.GetDetailData(row, UnitageNotificationDetails.AssessmentReason))
        detail.SetSubstance1(data.GetDetailData(row, UnitageNotificationDetails.Substance1))
        detail.SetSubstance2(data.GetDetailData(row, UnitageNotificationDetails.Substance2))
        ' The office number and examination month come from the header because FindClaimUnitage
        ' filters on both. TargetYM and FileName are copied so that a detail can be matched back
        ' to its header.
        detail.SetOfficeNo(header.GetOfficeNo())
        detail.SetExaminationYM(header.GetExaminationYM())
        detail.SetTargetYM(header.GetTargetYM())
        detail.SetFileName(header.GetFileName())
        Return detail
    End Function

#End Region

End Class
