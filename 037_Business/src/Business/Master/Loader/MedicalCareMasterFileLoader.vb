' Reads a comma-separated medical care master file into a list of MedicalCare transfer objects,
' one per line. Load opens the file through the inherited LoadFile, splits each line on commas,
' requires at least 43 fields, and passes the tokens to AssembleMedicalCare. That method maps
' fixed CSVIndex positions onto the object and fills in the eligibility flags. CheckMasterFile is
' a separate check that rejects file names not starting with "TM". GetInstance hands out one
' shared instance, and Load keeps all per-file state in locals.
Imports Business.Master.TO
Imports Util.Resource
Imports Util.Logger

Namespace Business.Master.Loader
''' -----------------------------------------------------------------------------
''' Project	 : 介護サービスマスタファイルローダークラス
''' Class	 : Business.Master.Loader.MedicalCareMasterFileLoader
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 介護サービスマスタファイルローダークラス
''' </summary>
''' -----------------------------------------------------------------------------
Public Class MedicalCareMasterFileLoader
    Inherits CSVFileLoader
    Implements IMedicalCareMasterFileLoader

    ''' <summary>
    ''' Support2 at index 42 is the highest position read, so 42 + 1 = 43 fields are required.
    ''' Reading a higher index means this value must be raised as well.
    ''' </summary>
    Private Const ValidTokenCount As Integer = 43

    Private Shared singleton As New MedicalCareMasterFileLoader

    Public Shared Function GetInstance() As MedicalCareMasterFileLoader
        Return singleton
    End Function

    ''' <summary>
    ''' Private so that the shared field stays the only instance.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Zero-based field positions. The eligibility columns are not contiguous: Support1 and
    ''' Support2 sit at 41 and 42, after Remarks at 40.
    ''' </summary>
    Private Enum CSVIndex
        ServiceKindCode = 0     'サービス種類コード
        ServiceItemCode = 1     'サービス項目コード
        StartDate = 3           '開始年月日
        EndDate = 4             '終了年月日
        MedicalCareName = 5     '医療系サービス名称
        Unitage = 6             '単位数
        UnitageType = 7         '単位数適用タイプ
        CalcUnit = 8            '単位数算定単位
        CombType = 9            '組合せ
        MedicalTypeCode = 10    '医療系サービス種類コード
        MedicalItemCode = 11    '医療系サービス項目番号
        CalcPriod = 12          '算定期間/算定回数上限期間
        LimitCount = 13         '算定回数＿期間上限値
        NonSupport = 28         '非該当
        ProgressSupport = 29    '経過措置要支援
        Support1 = 41           '要支援１
        Support2 = 42           '要支援２
        Care1 = 30              '要介護１
        Care2 = 31              '要介護２
        Care3 = 32              '要介護３
        Care4 = 33              '要介護４
        Care5 = 34              '要介護５
        Remarks = 40            '備考
    End Enum

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' サービスマスタCSVファイルを読込み医療系マスタTO[]を返却する
    ''' </summary>
    ''' <param name="filePath">(I)ファイルパス</param>
    ''' <returns>医療系マスタTO[]</returns>
    ''' <exception>ファイルが存在しない場合スローする。
    ''' </exception>
    ''' <remarks>
    ''' 引数の指定したCSVファイルがサービスマスタの場合、
    ''' 当該ファイルをメモリに読込み、
    ''' 医療系マスタTO[]を作成して返却する
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Overloads Function Load(ByVal filePath As String) _
    As IList Implements IMedicalCareMasterFileLoader.Load

        ' Kept outside Try so the Finally block can close it whatever fails.
        Dim reader As System.IO.StreamReader = Nothing

        Try

            reader = LoadFile(filePath)

            '読込レコード数は未定、ただし多いと思われるため初期サイズを100としておく
            Dim list As IList = New ArrayList(100)
            ' One-based line number reported in the LOD002 message, advanced only after a record
            ' is built.
            Dim recordCount As Integer = 1
            Dim tokens As String()

            ' Ends when Peek returns -1, so an empty file returns an empty list.
            Do While reader.Peek >= 0

                tokens = reader.ReadLine.Split(",".ToCharArray())

                ' Example: a 40-field line fails 40 < 43, so it is logged with its tokens and
                ' thrown. That abandons the load and every record already built.
                If tokens.Length < ValidTokenCount Then
                    Dim exception As New InvalidCsvDataException( _
                                ErrorMessageResource.GetInstance.GetMessage( _
                                    "LOD002", _
                                    filePath, _
                                    recordCount, _
                                    ValidTokenCount, _
                                    tokens.Length), tokens)
                    LogUtil.WriteLog(exception, tokens)
                    Throw exception
                End If

                ' Parse failures in AssembleMedicalCare also end the load, and Finally still
                ' closes the reader.
                list.Add(AssembleMedicalCare(tokens))

                recordCount += 1

            Loop
            ' Returned without trimming, so the list's capacity can exceed its count.
            Return list

        Finally

            If Not reader Is Nothing Then

                reader.Close()

            End If

        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 引数の指定したファイルがサービスマスタであるかをチェックする
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    ''' <remarks>
    ''' 介護給付費サービスマスタファイルでない場合例外をスローする
    ''' </remarks>
    ''' <exception>InvalidFileException サービスマスタでない場合スローされる。</exception>
    ''' -----------------------------------------------------------------------------
    Public Overrides Sub CheckMasterFile( _
    ByVal filePath As String)

        'サービスマスタファイル名はTMで始まる
        Dim fileName As String = System.IO.Path.GetFileName(filePath)

        ' The prefix test is case-sensitive, so only names beginning with "TM" pass. Any other
        ' name is logged and rejected with message LOD003.
        If Not fileName.StartsWith("TM") Then

            Dim exception As New InvalidFileException( _
                        ErrorMessageResource.GetInstance.GetMessage( _
                            "LOD003", _
                                New String() {filePath}))

            LogUtil.WriteLog(exception, "ファイルパス:" & filePath)

            Throw exception

        End If

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 医療系マスタTOを組み立てる
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Function AssembleMedicalCare(ByVal tokens() As String) _
    As Business.Master.TO.MedicalCare

        ' Load guarantees at least 43 tokens, so every index below is in range.
        Dim medicalCare As New Business.Master.TO.MedicalCare

        medicalCare.SetServiceKindCode(tokens(CSVIndex.ServiceKindCode))

        medicalCare.SetServiceItemCode(tokens(CSVIndex.ServiceItemCode))

        medicalCare.SetStartDate(tokens(CSVIndex.StartDate))

        medicalCare.SetEndDate(tokens(CSVIndex.EndDate))

        medicalCare.SetServiceName(tokens(CSVIndex.MedicalCareName))

        ' A blank unit count becomes 0, and non-numeric text makes Integer.Parse throw
        ' FormatException.
        If tokens(CSVIndex.Unitage).Equals(String.Empty) Then
            medicalCare.SetUnitage(0)
        Else
            medicalCare.SetUnitage(Integer.Parse(tokens(CSVIndex.Unitage)))
        End If

        medicalCare.SetUnitageType(tokens(CSVIndex.UnitageType))

        medicalCare.SetCalcUnit(tokens(CSVIndex.CalcUnit))

        ' The combination type, medical kind code and medical item code are copied as text, with
        ' no blank handling.
        medicalCare.SetCombType(tokens(CSVIndex.CombType))

        medicalCare.SetMedicalCareKindCode(tokens(CSVIndex.MedicalTypeCode))

        medicalCare.SetMedicalCareItemCode(tokens(CSVIndex.MedicalItemCode))

        medicalCare.SetCalcPriod(tokens(CSVIndex.CalcPriod))

        ' The limit count follows the same blank-to-zero rule, and other text must parse as an
        ' Integer.
        If tokens(CSVIndex.LimitCount).Equals(String.Empty) Then
            medicalCare.SetLimitCount(0)
        Else
            medicalCare.SetLimitCount(Integer.Parse(tokens(CSVIndex.LimitCount)))
        End If


        ' When all nine eligibility columns are blank, the service applies to every care level, so
        ' each flag is set to "1".
        If tokens(CSVIndex.NonSupport).Equals(String.Empty) AndAlso _
           tokens(CSVIndex.ProgressSupport).Equals(String.Empty) AndAlso _
           tokens(CSVIndex.Support1).Equals(String.Empty) AndAlso _
           tokens(CSVIndex.Support2).Equals(String.Empty) AndAlso _
           tokens(CSVIndex.Care1).Equals(String.Empty) AndAlso _
           tokens(CSVIndex.Care2).Equals(String.Empty) AndAlso _
           tokens(CSVIndex.Care3).Equals(String.Empty) AndAlso _
           tokens(CSVIndex.Care4).Equals(String.Empty) AndAlso _
           tokens(CSVIndex.Care5).Equals(String.Empty) Then

            medicalCare.SetNonSupport("1")
            medicalCare.SetProgressSupport("1")
            medicalCare.SetNeedOfSupport1("1")
            medicalCare.SetNeedOfSupport2("1")
            medicalCare.SetNeedOfCare1("1")
            medicalCare.SetNeedOfCare2("1")
            medicalCare.SetNeedOfCare3("1")
            medicalCare.SetNeedOfCare4("1")
            medicalCare.SetNeedOfCare5("1")
        Else

            ' When at least one column is filled, blanks become "0". For example, if only Care1
            ' holds "1", Care1 gets "1" and the other eight get "0".
            medicalCare.SetNonSupport(convertNullTo0(tokens(CSVIndex.NonSupport)))
            medicalCare.SetProgressSupport(convertNullTo0(tokens(CSVIndex.ProgressSupport)))
            medicalCare.SetNeedOfSupport1(convertNullTo0(tokens(CSVIndex.Support1)))
            medicalCare.SetNeedOfSupport2(convertNullTo0(tokens(CSVIndex.Support2)))
            medicalCare.SetNeedOfCare1(convertNullTo0(tokens(CSVIndex.Care1)))
            medicalCare.SetNeedOfCare2(convertNullTo0(tokens(CSVIndex.Care2)))
            medicalCare.SetNeedOfCare3(convertNullTo0(tokens(CSVIndex.Care3)))
            medicalCare.SetNeedOfCare4(convertNullTo0(tokens(CSVIndex.Care4)))
            medicalCare.SetNeedOfCare5(convertNullTo0(tokens(CSVIndex.Care5)))
        End If

        ' Remarks are copied as they are in the file, including when blank.
        medicalCare.SetRemarksCondition(tokens(CSVIndex.Remarks))

        'サービスタイプのセット
        medicalCare.SetServiceType(ServiceType.MEDICAL)

        ' Every record from this loader is tagged ServiceType.MEDICAL just above.
        Return medicalCare

    End Function

    ''' <summary>
    ''' Maps Nothing or an empty string to "0", and passes any other string through unchanged,
    ''' including whitespace.
    ''' </summary>
    Private Function convertNullTo0(ByVal str As String) As String
        If str Is Nothing OrElse str.Equals(String.Empty) Then
            Return "0"
        Else
            Return str
        End If
    End Function

End Class
End Namespace
