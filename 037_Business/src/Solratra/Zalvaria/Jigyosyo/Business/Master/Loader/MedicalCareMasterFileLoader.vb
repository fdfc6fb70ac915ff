' Reads a comma-separated medical master file into a list of MedicalCare objects, one per line,
' using the same read, split, check and assemble loop as the service master loader. Load opens the
' file through the inherited LoadFile, rejects the first line with fewer than 43 fields, and
' passes each accepted token array to AssembleMedicalCare. That method maps columns through
' CSVIndex and tags every object as a medical service. CheckMasterFile separately requires the
' file name to begin with "TM".
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
    ''' <summary>
    ''' 医療マスター読込クラスです。
    ''' </summary>
    ''' <remarks>  </remarks>
    Public Class MedicalCareMasterFileLoader
        Inherits CSVFileLoader
        Implements IMedicalCareMasterFileLoader
        Private Sub New()
        End Sub
        Private Shared singleton As MedicalCareMasterFileLoader = New MedicalCareMasterFileLoader()
        ''' <summary>
        ''' Covers columns 0 to 42; Support2 at index 42 is the highest column read.
        ''' </summary>
        Private Const ValidTokenCount As Integer = 43
        ''' <summary>
        ''' 医療マスター読込クラスのインスタンスを取得します。
        ''' </summary>
        ''' <returns>医療マスター読込クラス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As MedicalCareMasterFileLoader
            Return singleton
        End Function
        ''' <summary>
        ''' 医療マスターファイルの読込を行います。
        ''' </summary>
        ''' <param name="filePath">読み込み対象のファイル名(フルパス)</param>
        ''' <returns>医療オブジェクトに詰め替えた要素の入ったArrayList</returns>
        ''' <remarks></remarks>
        Public Function Load(ByVal filePath As String) As IList Implements IMedicalCareMasterFileLoader.Load
            ' Returns an ArrayList in file order; unlike the service master loader, it starts
            ' small and is not trimmed. A short line, non-numeric text in a parsed column or any
            ' other exception leaves the loop, and the Finally block closes the reader either way.
            Dim sr As StreamReader = Nothing

            Try
                sr = LoadFile(filePath)
                Dim lines As Integer = 1
                Dim mclList As IList = New ArrayList(100)
                While sr.Peek() >= 0
                    Dim currentLine As String = sr.ReadLine()
                    Dim tokens() As String = currentLine.Split(",".ToCharArray())
                    ' lines is the 1-based line number. The LOD002 message gets the path, that
                    ' number, and the expected and actual field counts, and the exception is
                    ' logged with the tokens before it is thrown. An empty line yields one token
                    ' and fails here.
                    If tokens.Length < MedicalCareMasterFileLoader.ValidTokenCount Then
                        Dim e As InvalidCsvDataException = New InvalidCsvDataException(ErrorMessageResource.GetInstance().GetMessage("LOD002", filePath, lines, MedicalCareMasterFileLoader.ValidTokenCount, tokens.Length), tokens)
                        LogUtil.WriteLog(e, tokens)
                        Throw e
                    End If
                    mclList.Add(AssembleMedicalCare(tokens))
                    lines += 1
                End While
                Return mclList
            Finally
                If Not sr Is Nothing Then
                    sr.Close()
                End If
            End Try
        End Function

        Public Overrides Sub CheckMasterFile(ByVal filePath As String)
            ' Tests only the file name, case-sensitively: "TM0401.csv" passes, while "SM0401.csv"
            ' is logged and rejected with InvalidFileException using message LOD003.
            If Not System.IO.Path.GetFileName(filePath).StartsWith("TM") Then
                Dim ex As InvalidFileException = New InvalidFileException( _
                ErrorMessageResource.GetInstance().GetMessage("LOD003", filePath))
                LogUtil.WriteLog(ex, "ファイルパス:" & filePath)
                Throw ex
            End If
        End Sub
        ''' <summary>
        ''' 医療オブジェクトを組み立てます。
        ''' </summary>
        ''' <param name="tokens"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleMedicalCare(ByVal tokens As String()) As MedicalCare
            ' Copies fields one-to-one except for two groups. The numeric columns treat empty as 0
            ' and otherwise use Integer.Parse, which throws FormatException on non-numeric text;
            ' the nine care-level columns are handled below.
            Dim mdcCare As MedicalCare = New MedicalCare
            'サービス種類区分
            mdcCare.SetServiceKindCode(tokens(CSVIndex.ServiceKindCode))
            'サービス項目区分
            mdcCare.SetServiceItemCode(tokens(CSVIndex.ServiceItemCode))
            '適用開始年月日
            mdcCare.SetStartDate(tokens(CSVIndex.StartDate))
            '適用終了年月日
            mdcCare.SetEndDate(tokens(CSVIndex.EndDate))
            '表示区分名称
            mdcCare.SetServiceName(tokens(CSVIndex.MedicalCareName))

            '単位数
            If tokens(CSVIndex.Unitage).Equals(String.Empty) Then
                mdcCare.SetUnitage(0)
            Else
                mdcCare.SetUnitage(Integer.Parse(tokens(CSVIndex.Unitage)))
            End If
            '単位数設定がない場合に表示する単位数選択欄区分
            mdcCare.SetUnitageType(tokens(CSVIndex.UnitageType))
            '計算単位区分
            mdcCare.SetCalcUnit(tokens(CSVIndex.CalcUnit))
            '組み合わせサービスタイプ
            mdcCare.SetCombType(tokens(CSVIndex.CombType))
            '医療サービス種類区分
            mdcCare.SetMedicalCareKindCode(tokens(CSVIndex.MedicalTypeCode))
            '医療サービス項目区分
            mdcCare.SetMedicalCareItemCode(tokens(CSVIndex.MedicalItemCode))
            '回数制限計算期間
            mdcCare.SetCalcPriod(tokens(CSVIndex.CalcPriod))
            '回数制限数
            If tokens(CSVIndex.LimitCount).Equals(String.Empty) Then
                mdcCare.SetLimitCount(0)
            Else
                mdcCare.SetLimitCount(Integer.Parse(tokens(CSVIndex.LimitCount)))
            End If

            '要介護度
            If tokens(CSVIndex.NonSupport).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.ProgressSupport).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Support1).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Support2).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care1).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care2).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care3).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care4).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care5).Equals(String.Empty) Then

                ' When all nine care-level columns are empty, the row applies to every level, so
                ' every flag becomes "1".
                mdcCare.SetNonSupport("1")
                mdcCare.SetProgressSupport("1")
                mdcCare.SetNeedOfSupport1("1")
                mdcCare.SetNeedOfSupport2("1")
                mdcCare.SetNeedOfCare1("1")
                mdcCare.SetNeedOfCare2("1")
                mdcCare.SetNeedOfCare3("1")
                mdcCare.SetNeedOfCare4("1")
                mdcCare.SetNeedOfCare5("1")
            Else
                ' If at least one column is filled, each empty one becomes "0" and filled ones are
                ' kept as written. For example, Care1 = "1" with the rest empty gives Care1 "1"
                ' and the other eight "0".
                mdcCare.SetNonSupport(convertNullTo0(tokens(CSVIndex.NonSupport)))
                mdcCare.SetProgressSupport(convertNullTo0(tokens(CSVIndex.ProgressSupport)))
                mdcCare.SetNeedOfSupport1(convertNullTo0(tokens(CSVIndex.Support1)))
                mdcCare.SetNeedOfSupport2(convertNullTo0(tokens(CSVIndex.Support2)))
                mdcCare.SetNeedOfCare1(convertNullTo0(tokens(CSVIndex.Care1)))
                mdcCare.SetNeedOfCare2(convertNullTo0(tokens(CSVIndex.Care2)))
                mdcCare.SetNeedOfCare3(convertNullTo0(tokens(CSVIndex.Care3)))
                mdcCare.SetNeedOfCare4(convertNullTo0(tokens(CSVIndex.Care4)))
                mdcCare.SetNeedOfCare5(convertNullTo0(tokens(CSVIndex.Care5)))
            End If
            '備考条件
            mdcCare.SetRemarksCondition(tokens(CSVIndex.Remarks))

            'サービス区分
            mdcCare.SetServiceType(ServiceType.MEDICAL)

            Return mdcCare
        End Function

        ''' <summary>
        ''' 文字列をNULLから"0"に変換します
        ''' </summary>
        ''' <param name="str">NULLの可能性がある文字列</param>
        ''' <returns>変換された文字列</returns>
        ''' <remarks></remarks>
        Private Function convertNullTo0(ByVal str As String) As String
            ' Returns "0" for Nothing or "", otherwise the input unchanged; whitespace is not
            ' trimmed.
            If str Is Nothing Then
                Return "0"
            ElseIf str.Equals(String.Empty) Then
                Return "0"
            Else
                Return str
            End If
        End Function

        ''' <summary>
        ''' Zero-based column positions, not contiguous: the care-level columns sit at 28 to 34 and
        ''' 41 to 42, with Remarks between them at 40. Raising any index above 42 also requires
        ''' raising ValidTokenCount.
        ''' </summary>
        Private Enum CSVIndex
            '医療マスター
            'サービス種類区分
            ServiceKindCode = 0
            'サービス項目区分
            ServiceItemCode = 1
            '適用開始年月日
            StartDate = 3
            '適用終了年月日
            EndDate = 4
            '表示区分名称
            MedicalCareName = 5
            '単位数
            Unitage = 6
            '単位数設定がない場合に表示する単位数選択欄区分
            UnitageType = 7
            '計算単位区分
            CalcUnit = 8
            '組み合わせサービスタイプ
            CombType = 9
            '医療サービス種類区分
            MedicalTypeCode = 10
            '医療サービス項目区分
            MedicalItemCode = 11
            '回数制限計算期間
            CalcPriod = 12
            '回数制限数
            LimitCount = 13
            NonSupport = 28
            ProgressSupport = 29
            '要支援
            Support1 = 41
            Support2 = 42
            Care1 = 30
            Care2 = 31
            Care3 = 32
            Care4 = 33
            Care5 = 34
            '備考条件
            Remarks = 40
        End Enum
    End Class
End Namespace
