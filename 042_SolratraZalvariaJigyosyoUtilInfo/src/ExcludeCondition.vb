Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports System.Text
Imports System.Xml

''' <summary>
''' 除外条件クラス
''' </summary>
''' <remarks></remarks>
Public Class ExcludeCondition

#Region " 定数定義 "

    ''' <summary>ExcludeCondition.xmlファイル名</summary>
    ''' <remarks></remarks>
    Private Const ExcludeCondition_XML_Name As String = "ExcludeCondition.xml"
#End Region

    ''' <summary>
    ''' Win32 API宣言
    ''' </summary>
    ''' <remarks>iniファイル内の任意の情報を取得する</remarks>
    Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" _
    (ByVal lpAppName As String, _
     ByVal lpKeyName As String, _
     ByVal lpDefault As String, _
     ByVal lpReturnedString As StringBuilder, _
     ByVal nSize As Integer, _
     ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Xmlファイル
    ''' </summary>
    ''' <remarks></remarks>
    Private document As XmlDocument

    ''' <summary>
    ''' 特別な対応が必要な利用者ノード
    ''' </summary>
    ''' <remarks></remarks>
    Private specificConsultationNode As XmlNode

#Region " コンストラクタ "

    ''' <summary>
    ''' インスタンス
    ''' </summary>
    ''' <remarks>インスタンスです
    ''' </remarks>
    Private Shared condition As New ExcludeCondition

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()
        ' The XML path is built from the ApplicationInfo Resources folder, so ApplicationInfo is
        ' initialised first. If its own XML fails to load, this class fails to initialise as well.
        MyBase.New()

        ' Xmlファイルを開く
        document = New XmlDocument

        ' As in ApplicationInfo, a load failure is logged and rethrown from the shared
        ' initializer, so GetInstance fails with a TypeInitializationException.
        Try
            Me.LoadXmlFile()
        Catch exception As Exception
            LogUtil.WriteLog(exception, AppDomain.CurrentDomain.FriendlyName)
            Throw exception
        End Try

    End Sub

#End Region

#Region " インスタンス取得処理 "

    '----------------------------------------------------------------
    ' インスタンス取得処理
    '----------------------------------------------------------------
    Public Shared Function GetInstance() As ExcludeCondition
        ' All callers share one document and one cached node, so a value set through one reference
        ' is visible through every other.
        Return condition
    End Function


    ''' <summary>
    ''' Xmlファイルの読み込み処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadXmlFile()

        '--------------------------------------------------------------------------
        ' Xmlファイルをロードする
        '--------------------------------------------------------------------------
        document.PreserveWhitespace = False
        ' If the root has no specific-consultation child, the cached node stays Nothing. Both
        ' identification-number methods then throw NullReferenceException.
        document.Load(GetExcludeConditionXmlFilePath)

        '--------------------------------------------------------------------------
        ' ルート
        '--------------------------------------------------------------------------
        Dim root As XmlNode = document.DocumentElement

        '--------------------------------------------------------------------------
        ' 特別な対応 ノード
        '--------------------------------------------------------------------------
        Me.specificConsultationNode = root.SelectSingleNode("specific-consultation")

    End Sub

#End Region

#Region " 識別番号を取得する処理 "

    '----------------------------------------------------------------
    ' 識別番号を取得する処理
    '----------------------------------------------------------------
    Public Function GetIdentificationNo(ByVal styleNo As String) As String


        ' The child element name is built from the style number, so styleNo "2" selects style-2
        ' and returns the text of its identification-no child. No trimming or validation is done,
        ' and a missing element makes the next line throw NullReferenceException.
        Dim workNode As XmlNode = specificConsultationNode("style-" & styleNo)

        Return workNode.SelectSingleNode("identification-no").InnerText

    End Function
#End Region

#Region " 除外条件格納(XML)から識別番号を設定する処理 "

    ''--------------------------------------------------------------------------------------------------------------------------------------
    '' 除外条件格納(XML)から識別番号を設定する処理
    ''--------------------------------------------------------------------------------------------------------------------------------------
    Public Sub SetIdentificationNo(ByVal styleNo As String, ByVal identificationNo As String)


        ' The current text is kept so that a failed save restores it in memory before rethrowing.
        ' If the style element does not exist, this first read throws and nothing is changed.
        Dim backupLoginPw As String = specificConsultationNode("style-" & styleNo).SelectSingleNode("identification-no").InnerText
        Try
            specificConsultationNode("style-" & styleNo).SelectSingleNode("identification-no").InnerText = identificationNo
            ' SaveXML writes the whole document back to the file it was loaded from.
            Me.SaveXML()
        Catch exception As Exception
            specificConsultationNode("style-" & styleNo).SelectSingleNode("identification-no").InnerText = backupLoginPw
            Throw exception
        End Try
    End Sub
#End Region


#Region " ExcludeCondition.xmlファイルが有りますパスゲトット "

    '--------------------------------------------------------------------------------------------
    ' ExcludeCondition.xmlファイルが有りますパスゲトット
    '--------------------------------------------------------------------------------------------
    Private Function GetExcludeConditionXmlFilePath() As String
        ' The file sits beside kaigo_L.xml in the shared Resources folder, for example
        ' C:\Root\Main\Application\Resources\ExcludeCondition.xml.
        Return ApplicationInfo.GetInstance.GetResourcesDirectory & ExcludeCondition_XML_Name
    End Function

#End Region

#Region " Xmlファイルの保存処理 "

    '----------------------------------------------------------------
    ' Xmlファイルの保存処理
    '----------------------------------------------------------------
    Private Sub SaveXML()
        ' Save overwrites the file with the whole in-memory document. Its exceptions propagate to
        ' SetIdentificationNo, which rolls back.
        document.Save(GetExcludeConditionXmlFilePath)
    End Sub

#End Region
End Class
