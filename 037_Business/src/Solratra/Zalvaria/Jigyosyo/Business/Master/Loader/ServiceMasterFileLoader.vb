' Reads a 19-column service master CSV line by line. Each row is validated with CheckData and
' converted with AssembleCareService into an EnterpriseService, and the first bad row fails the
' whole load. All callers share the one instance from GetInstance, so Shikyuflag is shared state.
' A row whose upper-limit value is rejected with code 4 clears the flag and throws; while the flag
' stays False, such values are rewritten to "0" instead of rejected. A successful Load or a call
' to ChangeShikyuFlag sets it True again, and GetImportHokenNo separately scans a file for its
' first insurer number and line count without validation.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
    '事業所マスタファイルロードサービス
    '(Singleton)
    Partial Public Class ServiceMasterFileLoader
        Inherits CSVFileLoader
        Implements IServiceMasterFileLoader

        '有効なトークン数
        Private Const ValidTokenCount As Integer = 19
        '給付フラグ
        Private Shikyuflag As Boolean

        ''' <summary>
        ''' Zero-based column positions 0 to 18. Their order also fixes the order in which CheckData
        ''' visits columns, so ServiceKindCode (1) is seen before Skulmt (10) and LimitCount (8)
        ''' before Kikan (9).
        ''' </summary>
        Private Enum CSVIndex
            InsuranceNo                         '保険者番号

            ServiceKindCode                     'サービス事業者コード

            ServiceItemCode                     'サービス項目コード

            StartDate                           '適用開始年月

            EndDate                             '廃止年月

            ServiceName                         'サービス名称

            Unitage                             '単位数

            CalcUnit                            '算定時間・回数

            LimitCount                          '回数上限

            Kikan                               '期間

            Skulmt                              '上限管理

            yobi                                '予備

            Kyuhu                               '給付率

            RiyftnGak                           '利用者負担額

            JgyjkyKbn                           '事業対象区分

            NeedOfSupport1                      '要支援情報１

            NeedOfSupport2                      '要支援情報２

            KkhitkKbn                           '基本報酬区分

            SakusDate                           '作成年月日

        End Enum

        'シングルトンインスタンス
        Private Shared singleton As ServiceMasterFileLoader = _
            New ServiceMasterFileLoader()

        '----------------------------------------------------------------------
        ' 機能      : GetInstance
        '             このクラスのインスタンスを返す
        ' 返り値    : このクラスのインスタンス
        '----------------------------------------------------------------------
        Public Shared Function GetInstance() As ServiceMasterFileLoader
            Return singleton
        End Function

        '----------------------------------------------------------------------
        ' 機能      : Constructor
        '             
        ' 返り値    : 
        '----------------------------------------------------------------------
        Private Sub New()
            ' The flag starts True, so for kinds A9 to AF any upper-limit value other than "0" or
            ' empty is rejected until a load fails with code 4.
            Shikyuflag = True

        End Sub

        '----------------------------------------------------------------------
        ' 機能      : Load
        '             
        ' 返り値    : 
        '----------------------------------------------------------------------
        Public Function Load(ByVal filePath As String) As IList _
           Implements IServiceMasterFileLoader.Load
            ' Declared outside Try so the Finally block can close the reader even when LoadFile or
            ' a row check throws.
            Dim sr As StreamReader = Nothing

            Try
                'ファイル読み込み
                sr = LoadFile(filePath)
                ' An initial capacity of 33000 avoids repeated growth for a large master;
                ' TrimToSize after the loop releases the unused slack.
                Dim services As ArrayList = New ArrayList(33000)
                ' Starts at 1 and advances only after a row is added. Because any bad row throws,
                ' it equals the 1-based line number used in the error messages.
                Dim loadCount As Integer = 1

                '取込年月日
                Dim sysYMD As String = DateUtil.ToDominicalDate(DateTime.Now)

                ' sysYMD is taken once before the loop, so every row of one load carries the same
                ' import date.
                While sr.Peek >= 0
                    Dim csvOn As String = sr.ReadLine()
                    ' Double quotes are dropped while splitting, and a comma inside a quoted field
                    ' stays part of that field. A blank line yields one token and fails the count
                    ' check below.

                    'カンマで分割
                    Dim tokens() As String = SplitCsvLine(csvOn)
                    ' Refers to the same array, so values trimmed or rewritten by CheckData also
                    ' appear in the logged and thrown data. Rows with more than 19 fields pass the
                    ' count check, and columns beyond index 18 are ignored.
                    Dim tokensSub() As String = tokens

                    'データチェック
                    If tokens.Length < ValidTokenCount Then
                        'エラーリストとしてインスタンスを生成
                        Dim ice As InvalidCsvDataException = _
                            New InvalidCsvDataException(ErrorMessageResource.GetInstance().GetMessage("LOD002", _
                                  filePath, loadCount, ValidTokenCount, tokensSub.Length), tokensSub)
                        ' Logged before throwing so the offending tokens are recorded; the
                        ' exception ends the whole load and discards rows already read.
                        LogUtil.WriteLog(ice, tokensSub)
                        Throw ice
                    End If

                    '------------------------------------------------------------------------
                    '給付フラグが無効なデータはデータチェックを行わない
                    '------------------------------------------------------------------------
                    Dim errCd As Integer = CheckData(tokens)

                    ' Codes 1 to 3 map to messages LOD004 (empty), LOD005 (not digits) and LOD006
                    ' (bad length), each formatted with the path and line number in disp.
                    If errCd <> 0 Then
                        Dim disp() As Object = {filePath, loadCount}
                        Dim errCdName As String = String.Empty
                        ' Code 4 means a kind A9 to AF row has an upper-limit value that is
                        ' neither "0" nor empty. The flag is cleared before throwing, so a
                        ' repeated Load rewrites such values to "0" instead of failing. This
                        ' exception is not logged here.
                        If errCd = 4 Then
                            Shikyuflag = False
                            Dim ex As New InvalidShikyuDataException("W080")
                            Throw ex
                        Else
                            If errCd = 1 Then
                                errCdName = "LOD004"
                            ElseIf errCd = 2 Then
                                errCdName = "LOD005"
                            ElseIf errCd = 3 Then
                                errCdName = "LOD006"
                            End If
                        End If

                        Dim ice As InvalidCsvDataException = _
                            New InvalidCsvDataException(ErrorMessageResource.GetInstance().GetMessage(errCdName, disp), tokensSub)
                        LogUtil.WriteLog(ice, tokensSub)
                        Throw ice
                    Else
                        ' Must follow CheckData, which trims the tokens in place;
                        ' AssembleCareService compares and parses them without trimming again.
                        services.Add(AssembleCareService(tokens, sysYMD))
                        loadCount += 1
                    End If

                End While

                ' Reached only when every row passed, so a load run with the flag cleared sets it
                ' True again for the next call.
                Shikyuflag = True
                services.TrimToSize()

                Return services
            Finally
                If Not sr Is Nothing Then
                    sr.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' Splits one CSV line at commas outside double quotes and drops the quotes.
        ''' </summary>
        Private Shared Function SplitCsvLine(ByVal line As String) As String()
            Dim fields As New System.Collections.Generic.List(Of String)
            Dim field As New System.Text.StringBuilder()
            Dim inQuotes As Boolean = False
            ' Each double quote toggles quoted mode and is dropped, so a doubled quote inside a
            ' field disappears entirely. For example, the line a,"b,c",d yields a, b,c and d.
            For Each c As Char In line
                If c = """"c Then
                    inQuotes = Not inQuotes
                ElseIf c = ","c AndAlso Not inQuotes Then
                    fields.Add(field.ToString())
                    field.Length = 0
                Else
                    field.Append(c)
                End If
            Next
            ' Adds the final field, so the result holds one more element than there are unquoted
            ' commas; a trailing comma gives an empty last field.
            fields.Add(field.ToString())
            Return fields.ToArray()
        End Function

        '----------------------------------------------------------------------
        ' 機能      : CheckData
        '             設定された値が空だった場合は戻り値 1 を返す
        '             設定された値が数字でない場合は戻り値 2 を返す
        '             設定された値の桁数が不正の場合は戻り値 3 を返す
        '             上限管理が不正の場合は戻り値 4 を返す
        ' 返り値    : 正常なら０
        '----------------------------------------------------------------------
        Public Function CheckData(ByVal values() As String) As Integer
            Dim valueCnt = values.Length
            '数字のみであるかの正規表現
            Dim pattern As String = "^\d+$"
            Dim value As String = ""
            '回数上限
            Dim UnitageTypeCode As String = ""
            'サービス種類コード
            Dim sSvKncd As String = String.Empty

            ' Visits only indexes 0 to 18 and writes the trimmed values back into the caller's
            ' array, so the caller must already have ensured at least 19 elements. The first
            ' failing column returns, so a row reports only one code.
            For i As Integer = 0 To 18
                values(i) = values(i).Trim
                'トリム後の値をセット
                value = values(i)
                Select Case i
                    '保険者番号
                    Case CSVIndex.InsuranceNo
                        ' Insurer number must be present, all digits and at most 6 characters; for
                        ' example, "12345A" returns 2 and "1234567" returns 3.
                        If String.Empty.Equals(value) Then
                            Return 1
                        ElseIf Not Regex.IsMatch(value, pattern) Then
                            Return 2
                        ElseIf value.Length > 6 Then
                            Return 3
                        End If
                        'サービス種類コード
                    Case CSVIndex.ServiceKindCode
                        ' Letters are allowed here, and only presence and a length of at most 2
                        ' are checked. The value is kept in sSvKncd for the Skulmt case later in
                        ' the loop.
                        If String.Empty.Equals(value) Then
                            Return 1
                        ElseIf value.Length > 2 Then
                            Return 3
                        End If
                        sSvKncd = value
                        'サービス項目コード
                    Case CSVIndex.ServiceItemCode
                        ' Item code is required and at most 4 characters, with no digit check.
                        If String.Empty.Equals(value) Then
                            Return 1
                        ElseIf value.Length > 4 Then
                            Return 3
                        End If
                        'サービス名称
                    Case CSVIndex.ServiceName
                        If String.Empty.Equals(value) Then
                            Return 1
                        End If
                        '単位数
                    Case CSVIndex.Unitage
                        ' Empty is allowed and becomes 0 later. A leading minus is stripped only
                        ' from the local copy used for checking, so values(i) keeps it and
                        ' Integer.Parse later yields a negative; for example, "-120" checks as
                        ' "120" and passes.
                        If Not String.Empty.Equals(value) Then
                            If value.StartsWith("-") Then
                                value = Right(value, Len(value) - 1)

                            End If
                            If Not Regex.IsMatch(value, pattern) Then
                                Return 2
                            ElseIf value.Length > 6 Then
                                Return 3
                            End If
                        End If
                        '---------------------------------------------------------------------------------
                        '適用開始年月、廃止年月
                        '---------------------------------------------------------------------------------

                    Case CSVIndex.StartDate, CSVIndex.EndDate
                        ' Both months must be exactly six digits, such as "202404", which
                        ' AssembleCareService relies on when it appends the day.
                        If String.Empty.Equals(value) Then

                            Return 1
                        ElseIf Not Regex.IsMatch(value, pattern) Then
                            Return 2
                        ElseIf value.Length <> 6 Then
                            Return 3
                        End If
                        '算定時間・回数
                    Case CSVIndex.CalcUnit
                        ' Optional; only the length is checked, so any text of up to two
                        ' characters passes.
                        If Not String.Empty.Equals(value) Then
                            If value.Length > 2 Then
                                Return 3

                            End If

                        End If

                    ' Length is checked first. An empty period is rejected only when a LimitCount
                    ' recorded earlier in this loop sorts after "0": LimitCount "3" with an empty
                    ' period returns 1, while an empty LimitCount allows it.
                    Case CSVIndex.Kikan
                        '期間
                        If value.Length > 2 Then
                            Return 3

                        ElseIf Not String.Empty.Equals(UnitageTypeCode) And UnitageTypeCode.CompareTo("0") > 0 Then
                            '回数上限が設定されている場合NULL不可
                            If String.Empty.Equals(value) Then
                                Return 1

                            End If
                        End If
                    ' Optional. When present it must be one or two digits, and it is remembered
                    ' for the Kikan check that follows.
                    Case CSVIndex.LimitCount
                        '回数上限
                        If Not String.Empty.Equals(value) Then
                            If Not Regex.IsMatch(value, pattern) Then
                                Return 2
                            ElseIf value.Length > 2 Then
                                Return 3

                            End If

                            UnitageTypeCode = value

                        End If

                    ' Any non-empty value longer than one character returns 3. For kinds A9 to AF,
                    ' a value other than "0" or empty returns 4 while the flag is True. While the
                    ' flag is False, that value is overwritten with "0" in the caller's array.
                    Case CSVIndex.Skulmt
                        '上限管理区分
                        If Not String.Empty.Equals(value) AndAlso value.Length > 1 Then
                            Return 3
                        End If
                        Select Case sSvKncd
                            Case "A9", "AA", "AB", "AC", "AD", "AE", "AF"
                                If Shikyuflag Then
                                    If Not "0".Equals(value) AndAlso Not String.Empty.Equals(value) Then
                                        Return 4
                                    End If
                                Else
                                    If Not "0".Equals(value) AndAlso Not String.Empty.Equals(value) Then
                                        values(i) = "0"
                                    End If

                                End If
                        End Select
                        '給付率
                    Case CSVIndex.Kyuhu
                        ' Optional, up to three digits, which keeps the later conversion to Short
                        ' within range.
                        If Not String.Empty.Equals(value) Then
                            If Not Regex.IsMatch(value, pattern) Then
                                Return 2
                            ElseIf value.Length > 3 Then
                                Return 3

                            End If

                        End If

                    ' Optional, up to five digits, so Integer.Parse in AssembleCareService cannot
                    ' overflow.
                    Case CSVIndex.RiyftnGak
                        '利用者負担額
                        If Not String.Empty.Equals(value) Then
                            If Not Regex.IsMatch(value, pattern) Then
                                Return 2
                            ElseIf value.Length > 5 Then
                                Return 3

                            End If

                        End If

                    ' All four are required single characters with no digit check;
                    ' AssembleCareService treats only "2" as set.
                    Case CSVIndex.JgyjkyKbn, CSVIndex.NeedOfSupport1, _
                            CSVIndex.NeedOfSupport2, CSVIndex.KkhitkKbn
                        '事業対象・要支援１・要支援２・基本報酬区分
                        If String.Empty.Equals(value) Then
                            Return 1

                        ElseIf value.Length > 1 Then
                            Return 3
                        End If

                    ' Creation date must be exactly eight digits and is passed through unchanged.
                    Case CSVIndex.SakusDate
                        '作成年月日
                        If String.Empty.Equals(value) Then
                            Return 1
                        ElseIf Not Regex.IsMatch(value, pattern) Then
                            Return 2
                        ElseIf value.Length <> 8 Then
                            Return 3

                        End If

                End Select
            Next
            ' Reached only when all 19 columns passed; column 11 (yobi) has no case, so it is
            ' trimmed but never checked.
            Return 0

        End Function
        '----------------------------------------------------------------------
        ' 機能      : ImportHokenNo
        '             
        ' 返り値    : 
        '----------------------------------------------------------------------
        Public Function GetImportHokenNo(ByVal filePath As String) As IList _
                   Implements IServiceMasterFileLoader.GetImportHokenNo
            Dim hokenAry As IList = New ArrayList
            Dim sr As StreamReader = Nothing

            Try
                'ファイル読み込み
                sr = LoadFile(filePath)
                Dim hokenNo As String = ""
                Dim loadCount As Integer = 0

                While sr.Peek >= 0
                    Dim csvOn As String = sr.ReadLine()
                    Dim csv As String = ""
                    ' Quotes are removed only when the line both starts and ends with one, and
                    ' then all of them are removed. The plain Split below does not honour quoted
                    ' commas.
                    If csvOn.StartsWith("""") And csvOn.EndsWith("""") Then
                        csv = csvOn.Replace("""", "")
                    Else
                        csv = csvOn
                    End If

                    '先頭行目の保険者番号を取得
                    If loadCount = 0 Then
                        'カンマで分割
                        Dim tokens() As String = csv.Split(",".ToCharArray)
                        ' Only the first line is split, and its first field, trimmed, becomes the
                        ' insurer number.
                        If tokens.Length > 0 Then
                            hokenNo = tokens(0).Trim
                        End If
                    End If

                    ' Every line is counted, including blank ones, with no validation.
                    loadCount += 1
                End While

                ' An empty file returns Nothing. Otherwise the method returns a two-element list
                ' of the insurer number and the line count as a string, such as {"123456", "250"}.
                If loadCount = 0 Then
                    Return Nothing
                Else
                    hokenAry.Add(hokenNo)
                    hokenAry.Add(loadCount.ToString)
                    Return hokenAry
                End If

            Finally
                If Not sr Is Nothing Then
                    sr.Close()
                End If
            End Try
        End Function

        '----------------------------------------------------------------------
        ' 機能      : CheckMasterFile
        '             
        ' 返り値    : 
        '----------------------------------------------------------------------
        Public Overrides Sub CheckMasterFile(ByVal filePath As String)


        End Sub

        '----------------------------------------------------------------------
        ' 機能      : CSVトークンからサービスインスタンスへの変換
        '             
        ' 返り値    : サービスインスタンス
        '----------------------------------------------------------------------
        Private Function AssembleCareService(ByVal tokens() As String, ByVal sysYMD As String) As EnterpriseService
            Dim careService As EnterpriseService = New EnterpriseService
            ' The supply-limit type is set on this configuration object obtained from the service,
            ' not through a setter on the service itself.
            Dim controlConfig As ServiceControlConfiguration = careService.GetControlConfiguration

            careService.SetInsuranceNo(tokens(CSVIndex.InsuranceNo))
            careService.SetServiceKindCode(tokens(CSVIndex.ServiceKindCode))

            careService.SetServiceItemCode(tokens(CSVIndex.ServiceItemCode))
            ' 月まで６桁から日付８桁（末日）に直す 

            careService.SetStartDate(tokens(CSVIndex.StartDate) & "01")
            ' The start month gets day "01". The end month "999999" becomes "99999999"; any other
            ' end month gets the number from DateUtil.GetDayOfEndOfMonth appended as text, so
            ' "202404" with 30 gives "20240430".
            If tokens(CSVIndex.EndDate).Equals("999999") Then

                careService.SetEndDate(tokens(CSVIndex.EndDate) & "99")
            Else
                Dim DayOfEnd As Short = DateUtil.GetDayOfEndOfMonth(tokens(CSVIndex.EndDate))

                careService.SetEndDate(tokens(CSVIndex.EndDate) & DayOfEnd)
            End If

            careService.SetServiceName(tokens(CSVIndex.ServiceName))
            ' Empty numeric columns become 0. Non-empty ones were already validated by CheckData,
            ' so Integer.Parse sees only digits, plus an optional leading minus for Unitage.
            If String.Empty.Equals(tokens(CSVIndex.Unitage)) Then
                careService.SetUnitage(0)
            Else
                careService.SetUnitage(Integer.Parse(tokens(CSVIndex.Unitage)))
            End If

            careService.SetCalcUnit(tokens(CSVIndex.CalcUnit))
            If String.Empty.Equals(tokens(CSVIndex.LimitCount)) Then
                careService.SetLimitCount(0)
            Else
                careService.SetLimitCount(Integer.Parse(tokens(CSVIndex.LimitCount)))
            End If

            careService.SetCalcPriod(tokens(CSVIndex.Kikan))

            ' Empty or "0" maps to type "0", and any other single character to "1". Rows rewritten
            ' by CheckData while the flag was False arrive here as "0".
            If String.Empty.Equals(tokens(CSVIndex.Skulmt)) Or "0".Equals(tokens(CSVIndex.Skulmt)) Then
                controlConfig.SetSupplyLimitType("0")
            Else
                controlConfig.SetSupplyLimitType("1")

            End If


            If String.Empty.Equals(tokens(CSVIndex.Kyuhu)) Then
                careService.SetBenefitRate(0)
            Else
                careService.SetBenefitRate(CType(tokens(CSVIndex.Kyuhu), Short))
            End If


            If String.Empty.Equals(tokens(CSVIndex.RiyftnGak)) Then

                careService.SetUserWeightedAmount(0)
            Else
                careService.SetUserWeightedAmount(Integer.Parse(tokens(CSVIndex.RiyftnGak)))
            End If

            ' A "2" in the business-target column and in both need-of-support columns maps to "1";
            ' any other value, such as "1", maps to "0".
            If "2".Equals(tokens(CSVIndex.JgyjkyKbn)) Then

                careService.SetJigyoTaisyo("1")
            Else
                careService.SetJigyoTaisyo("0")
            End If

            If "2".Equals(tokens(CSVIndex.NeedOfSupport1)) Then
                careService.SetNeedOfSupport1("1")
            Else
                careService.SetNeedOfSupport1("0")
            End If

            If "2".Equals(tokens(CSVIndex.NeedOfSupport2)) Then
                careService.SetNeedOfSupport2("1")
            Else
                careService.SetNeedOfSupport2("0")
            End If

            careService.SetKkhitkKbn(tokens(CSVIndex.KkhitkKbn))

            careService.SetCreateYMD(tokens(CSVIndex.SakusDate))

            ' Only calculation unit "03" sets unit type "06"; for other values the unit type is
            ' not set here.
            If tokens(CSVIndex.CalcUnit).Equals("03") Then
                careService.SetUnitageType("06")

            End If

            '備考条件
            careService.SetRemarksCondition("99")

            ' The service category is always "5"; kinds A2, A6 and AF additionally get
            ' SogoServiceCategoryType "2".
            careService.SetServiceKbn("5")
            If tokens(CSVIndex.ServiceKindCode).Equals("A2") _
                  OrElse tokens(CSVIndex.ServiceKindCode).Equals("A6") _
                  OrElse tokens(CSVIndex.ServiceKindCode).Equals("AF") Then
                careService.SetSogoServiceCategoryType("2")
            End If

            '取込年月日
            careService.SetTrkmYmd(sysYMD)
            Return careService

        End Function

        '----------------------------------------------------------------------
        ' 機能      : ChangeShikyuFlag
        '             Boolean フラグを変換
        ' 返り値    : 
        '----------------------------------------------------------------------
        Public Sub ChangeShikyuFlag() Implements IServiceMasterFileLoader.ChangeShikyuFlag


            ' Sets the strict check again after a load that cleared the flag with code 4, so the
            ' next Load rejects such values instead of rewriting them to "0".
            Shikyuflag = True

        End Sub

    End Class

End Namespace
