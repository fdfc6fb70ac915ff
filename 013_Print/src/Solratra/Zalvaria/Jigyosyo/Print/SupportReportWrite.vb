Option Strict On
Option Explicit On

Imports System.IO

Namespace Solratra.Zalvaria.Jigyosyo.Print
#Region " クラス仕様 "
    ''' <summary>
    ''' 障害支援区分認定調査項目出力クラス
    ''' </summary>
    ''' <remarks>障害支援区分認定調査項目出力支援クラス</remarks>
#End Region
Public Class SupportReportWrite

#Region "    インスタンス変数     "
#Region "        パス関連         "
    ''' <summary>パス</summary>
    Private filePath As String
    ''' <summary>ファイル名</summary>
    Private fileName As String
#End Region
#End Region

#Region "    コンストラクタ         "
#Region " コンストラクタ "
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="path">ファイルパス</param>
    ''' <param name="file">ファイル名</param>
    ''' <remarks></remarks>
#End Region
    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub
#End Region

#Region "    パブリックメソッド      "
#Region "381 障害支援区分認定調査項目CSV作成"
#Region " CreateCsv "
    ''' <summary>
    ''' 障害支援区分認定調査項目CSV作成
    ''' </summary>
    ''' <remarks></remarks>
#End Region
    ''' <summary>
    ''' The file holds a single H1 record and no detail records.
    ''' </summary>
    Public Sub CreateCsv()
        Dim csvWriter As New CsvWriter(filePath, fileName)                                 'CSV書込用オブジェクト

        '障害支援区分認定調査項目CSV書き込み
        csvWriter.AddRecord(Me.GetHeader())
        '障害支援区分認定調査項目ファイル情報をCSVに書込み
        csvWriter.Write()
    End Sub
#End Region

#End Region

#Region "    プライベートメソッド    "
#Region "382 障害支援区分認定調査項目データ取得"
#Region " GetHeader "
    ''' <summary>
    ''' 障害支援区分認定調査項目表示情報の取得処理
    ''' </summary>
    ''' <returns>サービスマスタ取込区分情報(ArrayList)</returns>
    ''' <remarks>サービスマスタ取込区分情報(ArrayList)を生成する。</remarks>
#End Region
    ''' <summary>
    ''' Adds, in order: print date, OS, IE, Zalvaria version, Denso version, then the master import
    ''' status.
    ''' </summary>
    Public Function GetHeader() As ArrayList
        Dim printData As New ArrayList
        Dim appliInfo As Util.Info.ApplicationInfo = Util.Info.ApplicationInfo.GetInstance()
        Dim envInfo As Util.Info.EnvironmentInfo = Util.Info.EnvironmentInfo.GetInstance
        Dim smConst As New Controller.Master.ServiceMasterController
        Dim trying As Boolean = smConst.IsImportedForTry2
        Dim insuranceMaster As Boolean = smConst.IsImported(True)

        printData.Add("H1")

        '印刷年月日
        printData.Add(Util.DateUtil.ToJapaneseDate(DateTime.Now))
        '(2)OS情報
        printData.Add((GetEnvironmentValue(AddressOf envInfo.GetOSName, Environment.OSVersion.Platform.ToString()) & " " & _
                       GetEnvironmentValue(AddressOf envInfo.GetOSVersion, Environment.OSVersion.Version.ToString())).Replace("®", "").Replace("™", ""))
        '(3)IE情報
        printData.Add(GetEnvironmentValue(AddressOf envInfo.GetIEVersion, "－"))
        '(4)Kani情報
        printData.Add(appliInfo.GetZalvariaVersion())
        '(5)Denso情報
        If appliInfo.IsInstalledDenso Then
            printData.Add(appliInfo.GetDensoVersionReg)
        Else
            printData.Add(String.Empty)
        End If
        ' The trial master check takes priority over the standard master. "－" means neither master
        ' has been imported.
        If trying Then
            printData.Add("試用版単位数マスタを取込み")
        Else
            If insuranceMaster Then
                printData.Add("介護給付費単位数表標準マスタを取込み")
            Else
                printData.Add("－")
            End If
        End If
        Return printData
    End Function

    ''' <summary>
    ''' Returns what EnvironmentInfo reads (WMI, registry). Only where that throws or gives nothing,
    ''' as where there is no WMI or no Internet Explorer key, the fallback is printed instead (the
    ''' same values SupportForm shows).
    ''' </summary>
    Private Shared Function GetEnvironmentValue(ByVal query As Func(Of String), ByVal fallback As String) As String
        Try
            Dim value As String = query()
            If Not String.IsNullOrEmpty(value) Then
                Return value
            End If
        Catch ex As Exception
            ' 取得できない環境では代替値を印字する
        End Try
        Return fallback
    End Function
#End Region
#End Region

End Class
End Namespace
