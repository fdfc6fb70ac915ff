' Reads a comma-separated service master file line by line, checks each row and turns accepted
' rows into EnterpriseService entities, collecting one error message per rejected line for a
' summary and an error log file. Load drives the flow: SplitCsvLine splits each line, lines with
' fewer than 19 fields are rejected, and CheckData's return code then selects an error message, a
' silent skip, an abort, or AssembleCareService. CheckData and AssembleCareService accept two
' column layouts, exactly 24 fields or any other count of at least 19, with positions taken from
' CSVIndex. All state lives on the one shared instance from GetInstance: the Shikyuflag setting,
' the error list, the line counter and the log file name. getErrorArray therefore reports on the
' most recent Load, and an aborted Load leaves the flag cleared until a completed Load or
' ChangeShikyuFlag resets it. GetImportHokenNo separately reports the first field of the first
' line and the file's line count.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Business.Master.TO
Imports Business.Master.Validater
Imports System.Resources
Imports Util
Imports Util.Logger
Imports Util.Resource

Namespace Business.Master.Loader
    ''' <summary>
    ''' サービスマスタファイルからデータを読み込み、ArrayList 返却するクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ServiceMasterFileLoader
        Inherits CSVFileLoader
        Implements IServiceMasterFileLoader

        ''' <summary>
        ''' The one instance handed out by GetInstance; since the fields below are instance state,
        ''' every caller shares the same flag, error list, line counter and log file name.
        ''' </summary>
        Private Shared singleton As New ServiceMasterFileLoader

        ''' <summary>
        ''' Minimum field count a line needs; Load reports shorter lines as LOD008 before CheckData
        ''' runs, which also keeps CheckData's 19-column loop over indices 0 to 18 inside the array.
        ''' </summary>
        Private Const ValidTokenCount As Integer = 19
        ''' <summary>
        ''' While True, CheckData returns 4 for a nonzero Skulmt value under kinds A9 to AF and Load
        ''' aborts; while False, CheckData overwrites such a value with "0" and accepts the row.
        ''' Load sets it False just before throwing and True again after reading a file to its end;
        ''' ChangeShikyuFlag also sets it True.
        ''' </summary>
        Private Shikyuflag As Boolean = True

        ''' <summary>
        ''' Messages for the current Load, one per rejected line in file order; cleared near the
        ''' start of each Load and read by getErrorArray.
        ''' </summary>
        Private errorArray As New ArrayList()
        ''' <summary>
        ''' One-based number of the line being processed, passed as the message parameter; each
        ''' branch of Load's loop increments it once, so after a full read it equals the line count
        ''' plus one. After a WKW080 abort it stays at the failing line.
        ''' </summary>
        Private lineNum As Integer
        ''' <summary>
        ''' Path of the error log for the latest Load, built from the log directory and the start
        ''' time to the minute, so two loads in the same minute get the same name.
        ''' </summary>
        Private errorLogFileName As String

        Public Shared Function GetInstance() As ServiceMasterFileLoader
            Return singleton
        End Function

        ''' <summary>
        ''' Private so that the shared instance from GetInstance is the only one.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        '''引数に指定されたマスタファイルからデータを読み込み、ArrayList 返却する 
        ''' </summary>
        ''' <param name="filePath">マスタファイルパス</param>
        ''' <returns>データリスト</returns>
        ''' <remarks></remarks>
        Public Function Load(ByVal filePath As String) As IList Implements IServiceMasterFileLoader.Load

            Dim entityList As ArrayList
            Dim streamReader As StreamReader = Nothing

            Try

                ' LoadFile comes from the CSVFileLoader base; the Finally block closes the reader
                ' whether the loop completes or an exception such as WKW080 leaves it.
                streamReader = LoadFile(filePath)

                ' Starts with room for about 33000 entities to avoid regrowth on large files;
                ' TrimToSize after the loop gives back the unused slots.
                entityList = New ArrayList(33000)         '処理速度向上テスト（集計レコード数 32764 （20201001時点））

                ' Numbering restarts at 1 for every file because the counter field is shared
                ' across calls.
                lineNum = 1

                'サービス作成年月日に記録すべき当日の西暦日付文字列(エラーメッセージ通番1033)
                Dim sysYMD As String = DateUtil.ToDominicalDate(Date.Now)
                ' Errors from the previous Load are dropped here, only after LoadFile has
                ' succeeded, so a failure to open the file leaves the old list in place.
                errorArray.Clear()

                ' The name is fixed before the loop, and getErrorArray returns it in slot 2 even
                ' when no file ends up being written.
                errorLogFileName = Util.Info.ApplicationInfo.GetInstance().GetLogDirectory() + System.DateTime.Now.ToString("yyyyMMddHHmm") + ".txt"
                ' Peek returns -1 at the end of the stream; a blank line splits into one empty
                ' field and is therefore reported as LOD008.
                While streamReader.Peek >= 0
                    ' Double quotes are dropped while splitting, and a comma inside a quoted
                    ' field stays part of that field.
                    Dim line As String = streamReader.ReadLine()

                    ' CSV のトークン数体チェック
                    Dim tokens() As String = SplitCsvLine(line)
                    ' Example: a line with 18 commas outside quotes gives 19 fields and passes;
                    ' with 17 commas it gives 18 fields, is logged and listed with its line
                    ' number, and no entity is made.
                    If tokens.Length < ValidTokenCount Then
                        ' Error Log
                        Dim params(0) As Object
                        params(0) = lineNum
                        LogUtil.WriteLog(New InvalidCsvDataException(ErrorMessageResource.GetInstance().GetMessage("LOD008", params), tokens), tokens)
                        ' Error Array
                        addErrorToArray(ErrorMessageResource.GetInstance().GetMessage("LOD008", params))
                        lineNum += 1
                    Else
                        ' CheckData trims the tokens in place and may rewrite the Skulmt field, so
                        ' AssembleCareService sees the edited values. Codes: 0 valid, 1 required
                        ' value empty, 2 not all digits, 3 wrong length or out of range, 4 Skulmt
                        ' refused, 5 row to skip.
                        Dim checkVal As Integer = CheckData(tokens)
                        If checkVal <> 0 Then
                            ' Error Log
                            Dim params(0) As Object
                            params(0) = lineNum
                            Dim errorLog As String = String.Empty
                            ' Code 4 ends the whole Load: entities built so far are discarded, no
                            ' error log file is written, and the cleared flag makes the next Load
                            ' on this instance accept such rows with the value set to "0".
                            If checkVal = 4 Then
                                Shikyuflag = False
                                Throw New InvalidShikyuDataException("WKW080")
                            ElseIf checkVal = 1 Then
                                errorLog = "LOD004"
                            ElseIf checkVal = 2 Then
                                errorLog = "LOD005"
                            ElseIf checkVal = 3 Then
                                errorLog = "LOD006"
                            ElseIf checkVal = 5 Then
                                ' Code 5 skips the row without any message, yet it still counts
                                ' toward the line total that getErrorArray reports.
                                lineNum += 1
                                Continue While
                            End If
                            ' Codes 1 to 3 each map to one message id; the same text goes to the
                            ' log and to errorArray.
                            LogUtil.WriteLog(New InvalidCsvDataException(ErrorMessageResource.GetInstance().GetMessage(errorLog, params), tokens), tokens)
                            ' Error Array
                            addErrorToArray(ErrorMessageResource.GetInstance().GetMessage(errorLog, params))
                            lineNum += 1
                        Else
                            ' Only rows that pass every check become entities, and each receives
                            ' the same date string computed once before the loop.
                            entityList.Add(AssembleCareService(tokens, sysYMD))
                            lineNum += 1
                        End If
                    End If
                End While
                ' Reached only when the whole file was read, so a successful Load restores the
                ' default of refusing nonzero Skulmt values.
                Shikyuflag = True
                entityList.TrimToSize()

                'コンソールにはエラーログを出力しない。
                Dim errorString As String = getErrorArray()(4)

                ' Slot 4 of getErrorArray holds every message, so the file is created only when at
                ' least one line was rejected; rows skipped with code 5 never cause it.
                If Not (String.IsNullOrEmpty(errorString)) Then
                    ' エラーログファイル出力
                    Util.IO.FileManipulator.CreateFile(errorLogFileName, errorString, True)
                End If

                Return entityList

            Finally
                If streamReader IsNot Nothing Then
                    streamReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' Splits one CSV line at commas outside double quotes and drops the quotes.
        ''' </summary>
        Private Shared Function SplitCsvLine(ByVal line As String) As String()
            ' At least one field is always added, so an empty line yields a single empty field.
            Dim fields As New System.Collections.Generic.List(Of String)
            Dim field As New System.Text.StringBuilder()
            Dim inQuotes As Boolean = False
            For Each c As Char In line
                ' Each quote flips the state and is itself dropped, so "a,b",c gives a,b and c;
                ' two quotes in a row flip twice and leave nothing in the field.
                If c = """"c Then
                    inQuotes = Not inQuotes
                ElseIf c = ","c AndAlso Not inQuotes Then
                    fields.Add(field.ToString())
                    field.Length = 0
                Else
                    field.Append(c)
                End If
            Next
            ' The text after the last comma is added here, so a trailing comma produces a final
            ' empty field: a,b, gives three fields.
            fields.Add(field.ToString())
            Return fields.ToArray()
        End Function

        ''' <summary>
        '''引数に指定されたマスタファイルのデータのチェックを行う 
        ''' </summary>
        ''' <param name="values">マスタデータ</param>
        ''' <returns>チェック結果・含まないフラグ</returns>
        ''' <remarks></remarks>
        Public Function CheckData(ByVal values() As String) As Integer
            ' Exactly 24 fields selects the 24-column layout; any other length is read as the
            ' 19-column layout, and fields past index 18 are ignored. Load guarantees the length
            ' is at least 19.
            Dim intval As Integer = values.Length
            ' One or more digits and nothing else, so a sign, a decimal point, an inner space or
            ' an empty string all fail.
            Dim attern As String = "^\d+$"
            Dim check5letter As String = "" ' 予備の判定の際の仮に使う文字列
            ' Holds the LimitCount value so the Kikan check, at the next index, can require a
            ' Kikan whenever LimitCount is set.
            Dim check3letter As String = "" ' 提供限度単位の判定の際の仮に使う文字列
            Dim serviceKindCode As String = String.Empty ' 項目名「サービス種類コード」の値を一時保持
            ' Bounds for the ServiceItemCode range check; they are compared as strings, not
            ' numbers.
            Dim lastStartDate As String = "1001"    ' 最終有効開始日(初回時はソースで決めうちで使うため格納)
            Dim lastEndDate As String = "9999"      ' 有効終了日(初回時はソースで決めうちで使うため格納)
            '二種類のマスター対応
            If intval = 24 Then
                For ti As Integer = 0 To 23
                    ' Trimming writes back into the caller's array, so the second pass and
                    ' AssembleCareService work on trimmed values.
                    values(ti) = values(ti).Trim
                    check5letter = values(ti)

                    Select Case ti
                        ' Example: "A5" passes the empty and length checks but is not listed, so
                        ' the row is skipped with 5; "A51" returns 3 before the list is consulted.
                        Case CSVIndex.ServiceKindCode
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf (check5letter.Length > 2) Then
                                Return 3
                            ElseIf (Not check5letter.Equals("A2") AndAlso _
                            Not check5letter.Equals("A3") AndAlso _
                            Not check5letter.Equals("A4") AndAlso _
                            Not check5letter.Equals("A6") AndAlso _
                            Not check5letter.Equals("A7") AndAlso _
                            Not check5letter.Equals("A8") AndAlso _
                            Not check5letter.Equals("A9") AndAlso _
                            Not check5letter.Equals("AA") AndAlso _
                            Not check5letter.Equals("AB") AndAlso _
                            Not check5letter.Equals("AC") AndAlso _
                            Not check5letter.Equals("AD") AndAlso _
                            Not check5letter.Equals("AE") AndAlso _
                            Not check5letter.Equals("AF")) Then
                                Return 5
                            End If
                        ' In the 24-column layout this flag sits at index 22, after the five
                        ' Youkaigo columns.
                        Case CSVIndex.KkhitkKbn24
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf (check5letter.Length > 1) Then
                                Return 3
                            ElseIf (Not check5letter.Equals("1")) Then
                                Return 5
                            End If
                    End Select
                Next
            Else
                ' Same first pass for the 19-column layout, where the flag is at index 17.
                For ti As Integer = 0 To 18
                    values(ti) = values(ti).Trim
                    check5letter = values(ti)

                    Select Case ti
                        Case CSVIndex.ServiceKindCode
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf (check5letter.Length > 2) Then
                                Return 3
                            ElseIf (Not check5letter.Equals("A2") AndAlso _
                            Not check5letter.Equals("A3") AndAlso _
                            Not check5letter.Equals("A4") AndAlso _
                            Not check5letter.Equals("A6") AndAlso _
                            Not check5letter.Equals("A7") AndAlso _
                            Not check5letter.Equals("A8") AndAlso _
                            Not check5letter.Equals("A9") AndAlso _
                            Not check5letter.Equals("AA") AndAlso _
                            Not check5letter.Equals("AB") AndAlso _
                            Not check5letter.Equals("AC") AndAlso _
                            Not check5letter.Equals("AD") AndAlso _
                            Not check5letter.Equals("AE") AndAlso _
                            Not check5letter.Equals("AF")) Then
                                Return 5
                            End If
                        Case CSVIndex.KkhitkKbn
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf (check5letter.Length > 1) Then
                                Return 3
                            ElseIf (Not check5letter.Equals("1")) Then
                                Return 5
                            End If
                    End Select
                Next
            End If

            ' 保険証番号 
            If intval = 24 Then
                ' The second pass runs only on rows kept by the first pass and returns the first
                ' failing column in index order, so a row with several faults reports only the
                ' lowest-indexed one.
                For ti As Integer = 0 To 23
                    values(ti) = values(ti).Trim
                    check5letter = values(ti)

                    Select Case ti
                        Case CSVIndex.InsuranceNo
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf Not Regex.IsMatch(check5letter, attern) Then
                                Return 2
                            ElseIf (check5letter.Length > 6) Then
                                Return 3
                            End If
                        Case CSVIndex.ServiceKindCode
                            ' Index 1 is visited before ServiceItemCode at 2 and Skulmt at 10, so
                            ' the kind code is known when those checks run.
                            serviceKindCode = check5letter
                        Case CSVIndex.ServiceItemCode
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf (check5letter.Length > 4) Then
                                Return 3
                            End If
                            Select Case serviceKindCode
                                Case "A3", "A4", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE"
                                    ' For the listed kinds the item code must fall between "1001"
                                    ' and "9999" as a string; "0999" and "A001" both fall outside
                                    ' and return 3. Kinds A2, A6 and AF get no range check.
                                    If check5letter < lastStartDate OrElse check5letter > lastEndDate Then
                                        Return 3
                                    End If
                            End Select
                        Case CSVIndex.StartDate
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf Not Regex.IsMatch(check5letter, attern) Then
                                Return 2
                            ElseIf (check5letter.Length <> 6) Then
                                ' Year and month as six digits, for example 202404;
                                ' AssembleCareService appends "01" to it.
                                Return 3
                            End If
                        Case CSVIndex.EndDate
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf Not Regex.IsMatch(check5letter, attern) Then
                                Return 2
                            ElseIf (check5letter.Length <> 6) Then
                                ' Also six digits; 999999 is accepted and later becomes an
                                ' open-ended end date.
                                Return 3
                            End If
                        Case CSVIndex.ServiceName
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            End If
                        Case CSVIndex.Unitage
                            If (Not String.Empty.Equals(check5letter)) Then
                                'マイナス符号がついている場合は除外する
                                If (check5letter.StartsWith("-")) Then
                                    ' Only the local copy loses the sign, so the field keeps it
                                    ' and AssembleCareService parses a negative value: "-120"
                                    ' passes here and becomes -120.
                                    check5letter = Right(check5letter, Len(check5letter) - 1)
                                End If

                                If Not Regex.IsMatch(check5letter, attern) Then
                                    Return 2
                                ElseIf (check5letter.Length > 6) Then
                                    Return 3
                                End If
                            End If
                        Case CSVIndex.CalcUnit
                            ' Optional, but at most two characters; the value "03" later changes
                            ' the unitage type.
                            If (Not String.Empty.Equals(check5letter) AndAlso check5letter.Length > 2) Then
                                Return 3
                            End If
                        Case CSVIndex.Kikan
                            If (check5letter.Length > 2) Then
                                Return 3
                            ElseIf (Not String.Empty.Equals(check3letter) And check3letter.CompareTo("0") > 0 AndAlso String.Empty.Equals(check5letter)) Then
                                Return 1
                            End If
                        Case CSVIndex.LimitCount
                            If (Not String.Empty.Equals(check5letter)) Then
                                If Not Regex.IsMatch(check5letter, attern) Then
                                    Return 2
                                ElseIf (check5letter.Length > 2) Then
                                    Return 3
                                Else
                                    ' Stored only after passing the digit and length checks, so a
                                    ' rejected LimitCount never reaches the Kikan rule.
                                    check3letter = check5letter
                                End If
                            End If

                        Case CSVIndex.Skulmt
                            ' A value longer than one character is rejected under every kind code
                            ' before the flag is consulted.
                            If Not String.Empty.Equals(check5letter) AndAlso check5letter.Length > 1 Then
                                Return 3
                            End If
                            Select Case serviceKindCode
                                Case "A9", "AA", "AB", "AC", "AD", "AE", "AF"
                                    ' Example with kind AA and Skulmt "1": with the flag True the
                                    ' result is 4 and Load aborts; with it False the field is
                                    ' rewritten to "0", the row continues, and its entity gets
                                    ' SupplyLimitType "0".
                                    If Shikyuflag Then
                                        If "0".Equals(check5letter) OrElse String.Empty.Equals(check5letter) Then
                                            Exit Select
                                        Else
                                            Return 4
                                        End If
                                    Else
                                        If Not "0".Equals(check5letter) AndAlso Not String.Empty.Equals(check5letter) Then
                                            values(ti) = "0"
                                        End If
                                    End If
                            End Select
                        ' Optional; when present, at most three digits.
                        Case CSVIndex.Kyuhu
                            If (Not String.Empty.Equals(check5letter)) Then
                                If Not Regex.IsMatch(check5letter, attern) Then
                                    Return 2
                                ElseIf (check5letter.Length > 3) Then
                                    Return 3
                                End If
                            End If

                        ' Optional; when present, at most five digits, which AssembleCareService
                        ' parses as an integer.
                        Case CSVIndex.RiyftnGak
                            If (Not String.Empty.Equals(check5letter)) Then
                                If Not Regex.IsMatch(check5letter, attern) Then
                                    Return 2
                                ElseIf (check5letter.Length > 5) Then
                                    Return 3
                                End If
                            End If

                        ' These three columns are required and must be one character;
                        ' AssembleCareService treats only "2" as set.
                        Case CSVIndex.JgyjkyKbn, _
                             CSVIndex.NeedOfSupport1, _
                             CSVIndex.NeedOfSupport2

                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf (check5letter.Length > 1) Then
                                Return 3
                            End If
                        ' Eight digits such as 20240401; in the 24-column layout this is the last
                        ' field.
                        Case CSVIndex.SakusDate24
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf Not Regex.IsMatch(check5letter, attern) Then
                                Return 2
                            ElseIf (check5letter.Length <> 8) Then
                                Return 3
                            End If
                    End Select
                Next
            Else
                ' Same second pass for the 19-column layout; only the positions of the last
                ' columns differ. In the 24-column pass above, indices 17 to 21 are not checked at
                ' all.
                For ti As Integer = 0 To 18
                    values(ti) = values(ti).Trim
                    check5letter = values(ti)

                    Select Case ti
                        Case CSVIndex.InsuranceNo
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf Not Regex.IsMatch(check5letter, attern) Then
                                Return 2
                            ElseIf (check5letter.Length > 6) Then
                                Return 3
                            End If
                        Case CSVIndex.ServiceKindCode
                            serviceKindCode = check5letter
                        Case CSVIndex.ServiceItemCode
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf (check5letter.Length > 4) Then
                                Return 3
                            End If
                            Select Case serviceKindCode
                                Case "A3", "A4", "A7", "A8", "A9", "AA", "AB", "AC", "AD", "AE"
                                    If check5letter < lastStartDate OrElse check5letter > lastEndDate Then
                                        Return 3
                                    End If
                            End Select
                        Case CSVIndex.StartDate
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf Not Regex.IsMatch(check5letter, attern) Then
                                Return 2
                            ElseIf (check5letter.Length <> 6) Then
                                Return 3
                            End If
                        Case CSVIndex.EndDate
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf Not Regex.IsMatch(check5letter, attern) Then
                                Return 2
                            ElseIf (check5letter.Length <> 6) Then
                                Return 3
                            End If
                        Case CSVIndex.ServiceName
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            End If
                        Case CSVIndex.Unitage
                            If (Not String.Empty.Equals(check5letter)) Then
                                'マイナス符号がついている場合は除外する
                                If (check5letter.StartsWith("-")) Then
                                    check5letter = Right(check5letter, Len(check5letter) - 1)
                                End If

                                If Not Regex.IsMatch(check5letter, attern) Then
                                    Return 2
                                ElseIf (check5letter.Length > 6) Then
                                    Return 3
                                End If
                            End If
                        Case CSVIndex.CalcUnit
                            If (Not String.Empty.Equals(check5letter) AndAlso check5letter.Length > 2) Then
                                Return 3
                            End If
                        Case CSVIndex.Kikan
                            If (check5letter.Length > 2) Then
                                Return 3
                            ElseIf (Not String.Empty.Equals(check3letter) And check3letter.CompareTo("0") > 0 AndAlso String.Empty.Equals(check5letter)) Then
                                Return 1
                            End If
                        Case CSVIndex.LimitCount
                            If (Not String.Empty.Equals(check5letter)) Then
                                If Not Regex.IsMatch(check5letter, attern) Then
                                    Return 2
                                ElseIf (check5letter.Length > 2) Then
                                    Return 3
                                Else
                                    check3letter = check5letter
                                End If
                            End If

                        Case CSVIndex.Skulmt
                            If Not String.Empty.Equals(check5letter) AndAlso check5letter.Length > 1 Then
                                Return 3
                            End If
                            Select Case serviceKindCode
                                Case "A9", "AA", "AB", "AC", "AD", "AE", "AF"
                                    ' The flag is read on every row, so all rows of one Load
                                    ' follow the same setting unless an abort clears it.
                                    If Shikyuflag Then
                                        If "0".Equals(check5letter) OrElse String.Empty.Equals(check5letter) Then
                                            Exit Select
                                        Else
                                            Return 4
                                        End If
                                    Else
                                        If Not "0".Equals(check5letter) AndAlso Not String.Empty.Equals(check5letter) Then
                                            values(ti) = "0"
                                        End If
                                    End If
                            End Select
                        Case CSVIndex.Kyuhu
                            If (Not String.Empty.Equals(check5letter)) Then
                                If Not Regex.IsMatch(check5letter, attern) Then
                                    Return 2
                                ElseIf (check5letter.Length > 3) Then
                                    Return 3
                                End If
                            End If

                        Case CSVIndex.RiyftnGak
                            If (Not String.Empty.Equals(check5letter)) Then
                                If Not Regex.IsMatch(check5letter, attern) Then
                                    Return 2
                                ElseIf (check5letter.Length > 5) Then
                                    Return 3
                                End If
                            End If

                        Case CSVIndex.JgyjkyKbn, _
                             CSVIndex.NeedOfSupport1, _
                             CSVIndex.NeedOfSupport2

                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf (check5letter.Length > 1) Then
                                Return 3
                            End If
                        ' The creation date is at index 18 here, a position the 24-column layout
                        ' uses for a Youkaigo column.
                        Case CSVIndex.SakusDate
                            If String.Empty.Equals(check5letter) Then
                                Return 1
                            ElseIf Not Regex.IsMatch(check5letter, attern) Then
                                Return 2
                            ElseIf (check5letter.Length <> 8) Then
                                Return 3
                            End If
                    End Select
                Next
            End If

            ' Zero only when every column check passed; Load then builds an entity from the
            ' trimmed values.
            Return 0

        End Function

        ''' <summary>
        ''' 取込ファイルに存在している保険証情報を取得する。（重複なし）
        ''' </summary>
        ''' <param name="filePath">取込ファイルパス</param>
        ''' <returns>保険情報リスト</returns>
        ''' <remarks></remarks>
        Public Function GetImportHokenNo(ByVal filePath As String) As System.Collections.IList Implements IServiceMasterFileLoader.GetImportHokenNo
            ' Returns a two-item list: the trimmed first field of the first line, then the total
            ' number of lines as a string; returns Nothing for a file with no lines.
            Dim result As IList = New ArrayList
            Dim streamReader As StreamReader = Nothing
            Try
                streamReader = LoadFile(filePath)

                Dim intverse As String = ""
                ' A local counter that hides the field of the same name, so this call does not
                ' disturb the line count that getErrorArray reports.
                Dim lineNum As Integer = 0
                While streamReader.Peek >= 0
                    Dim line As String = streamReader.ReadLine()
                    Dim afterLine As String = ""
                    ' Quotes are removed before a plain comma split, so unlike SplitCsvLine a
                    ' comma inside quotes separates fields here.
                    afterLine = line.Replace("""", "")

                    '1行目のみ処理を実施
                    If (0 = lineNum) Then
                        ' tokenの保持
                        Dim tokens() As String = afterLine.Split(",".ToCharArray)

                        If (0 < tokens.Length) Then
                            intverse = tokens(0).Trim
                        End If
                    End If

                    ' The whole file is read only to count lines; every line after the first is
                    ' otherwise ignored.
                    lineNum += 1
                End While

                ' Example: an empty file returns Nothing; a three-line file whose first line
                ' starts with 123456, returns 123456 and "3".
                If (0 = lineNum) Then
                    Return Nothing
                End If

                result.Add(intverse)
                result.Add(lineNum.ToString)

                Return result

            Finally
                If streamReader IsNot Nothing Then
                    streamReader.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' マスタファイル名がファイル種別の記号で始まっているか検査する 
        ''' </summary>
        ''' <param name="filePath">マスタファイルのパス</param>
        ''' <remarks></remarks>
        Public Overrides Sub CheckMasterFile(ByVal filePath As String)

        End Sub

        ''' <summary>
        ''' Column positions. The first 18 members count up from 0, so Skulmt is 10 and Kyuhu is 12.
        ''' The explicit values cover the 24-column layout: 17 to 21 are the Youkaigo columns, 22 is
        ''' KkhitkKbn24 and 23 is SakusDate24. In the 19-column layout, 17 and 18 are KkhitkKbn and
        ''' SakusDate.
        ''' </summary>
        Private Enum CSVIndex

            InsuranceNo = 0
            ServiceKindCode
            ServiceItemCode
            StartDate
            EndDate
            ServiceName
            Unitage
            CalcUnit
            LimitCount
            Kikan
            Skulmt
            ''' <summary>
            ''' Index 11 is neither checked nor read.
            ''' </summary>
            yobi
            Kyuhu
            RiyftnGak
            JgyjkyKbn
            NeedOfSupport1
            NeedOfSupport2
            KkhitkKbn
            KkhitkKbn24 = 22
            ''' <summary>
            ''' The explicit 18 restores the 19-column position after KkhitkKbn24 jumped to 22;
            ''' without it this member would become 23.
            ''' </summary>
            SakusDate = 18
            SakusDate24 = 23

            '緊急対応 要介護認定状況追記
            Youkaigo1Jyukyuusya = 17
            Youkaigo2Jyukyuusya = 18
            Youkaigo3Jyukyuusya = 19
            Youkaigo4Jyukyuusya = 20
            Youkaigo5Jyukyuusya = 21

        End Enum

        ''' <summary>
        ''' Builds one entity from a row for which CheckData returned 0, relying on that check to
        ''' have trimmed the fields and confirmed the numeric ones before Integer.Parse reads them.
        ''' It picks the 24-column or 19-column positions by tokens.Length, as CheckData does.
        ''' </summary>
        Private Function AssembleCareService(ByVal tokens() As String, ByVal sysYMD As String) As [TO].EnterpriseService

            Dim serviceData As New [TO].EnterpriseService
            ' Skulmt goes into this configuration object obtained from the entity rather than onto
            ' the entity itself.
            Dim config As ServiceControlConfiguration = serviceData.GetControlConfiguration

            '被保険者番号
            serviceData.SetInsuranceNo(tokens(CSVIndex.InsuranceNo))
            'サービス種類コード
            serviceData.SetServiceKindCode(tokens(CSVIndex.ServiceKindCode))
            'サービス項目コード
            serviceData.SetServiceItemCode(tokens(CSVIndex.ServiceItemCode))
            '開始年月
            serviceData.SetStartDate(tokens(CSVIndex.StartDate) & "01")
            '終了年月
            Dim endDateYm As String = tokens(CSVIndex.EndDate)
            ' Example: 999999 becomes 99999999; 202404 gets the day returned by GetDayOfEndOfMonth
            ' appended, so a returned 30 gives 20240430.
            If endDateYm.Equals("999999") Then
                serviceData.SetEndDate(endDateYm & "99")
            Else
                'エントリ時の保険終了日は年月末日が設定される。そのため、エントリに合わせる
                Dim endDate As Short = Util.DateUtil.GetDayOfEndOfMonth(endDateYm)
                serviceData.SetEndDate(endDateYm & endDate)
            End If

            'サービス名
            serviceData.SetServiceName(tokens(CSVIndex.ServiceName))
            '単位数
            If String.Empty.Equals(tokens(CSVIndex.Unitage)) Then
                ' An empty unitage becomes 0; otherwise the digits are parsed, with any leading
                ' minus kept.
                serviceData.SetUnitage(0)
            Else
                serviceData.SetUnitage(Integer.Parse(tokens(CSVIndex.Unitage)))
            End If
            '算定単位
            serviceData.SetCalcUnit(tokens(CSVIndex.CalcUnit))
            '回数上限
            If String.Empty.Equals(tokens(CSVIndex.LimitCount)) Then
                serviceData.SetLimitCount(0)
            Else
                serviceData.SetLimitCount(Integer.Parse(tokens(CSVIndex.LimitCount)))
            End If
            '算定期間
            serviceData.SetCalcPriod(tokens(CSVIndex.Kikan))
            '提供限度単位
            If String.Empty.Equals(tokens(CSVIndex.Skulmt)) Or "0".Equals(tokens(CSVIndex.Skulmt)) Then
                ' Empty and "0" both give type "0". Any other value gives "1"; CheckData lets such
                ' a value through only for kinds outside A9 to AF.
                config.SetSupplyLimitType("0")
            Else
                config.SetSupplyLimitType("1")
            End If

            '給付率
            If String.Empty.Equals(tokens(CSVIndex.Kyuhu)) Then
                serviceData.SetBenefitRate(0)
            Else
                ' Index 12 is CSVIndex.Kyuhu; the value is passed as the string read from the
                ' file.
                serviceData.SetBenefitRate(tokens(12))
            End If
            '利用者負担額
            If String.Empty.Equals(tokens(CSVIndex.RiyftnGak)) Then
                serviceData.SetUserWeightedAmount(0)
            Else
                serviceData.SetUserWeightedAmount(Integer.Parse(tokens(CSVIndex.RiyftnGak)))
            End If
            '事業対象 
            If "2".Equals(tokens(CSVIndex.JgyjkyKbn)) Then
                ' Only "2" gives "1"; every other value, including "1", gives "0". The two
                ' NeedOfSupport columns below follow the same mapping.
                serviceData.SetJigyoTaisyo("1")
            Else
                serviceData.SetJigyoTaisyo("0")
            End If
            '要支援１
            If "2".Equals(tokens(CSVIndex.NeedOfSupport1)) Then
                serviceData.SetNeedOfSupport1("1")
            Else
                serviceData.SetNeedOfSupport1("0")
            End If
            '要支援２
            If "2".Equals(tokens(CSVIndex.NeedOfSupport2)) Then
                serviceData.SetNeedOfSupport2("1")
            Else
                serviceData.SetNeedOfSupport2("0")
            End If

            '順序変更&桁数変更
            If tokens.Length = 24 Then

                '要介護1（暫定対応）
                If "2".Equals(tokens(CSVIndex.Youkaigo1Jyukyuusya)) Then
                    ' For each Youkaigo column, "2" maps to "1" and "1" maps to "0"; any other
                    ' value leaves the entity's setting untouched, unlike the NeedOfSupport
                    ' columns, which always receive "0" or "1".
                    serviceData.SetNeedOfCare1("1")
                ElseIf "1".Equals(tokens(CSVIndex.Youkaigo1Jyukyuusya)) Then
                    serviceData.SetNeedOfCare1("0")
                End If
                '要介護2（暫定対応）
                If "2".Equals(tokens(CSVIndex.Youkaigo2Jyukyuusya)) Then
                    serviceData.SetNeedOfCare2("1")
                ElseIf "1".Equals(tokens(CSVIndex.Youkaigo2Jyukyuusya)) Then
                    serviceData.SetNeedOfCare2("0")
                End If
                '要介護3（暫定対応）
                If "2".Equals(tokens(CSVIndex.Youkaigo3Jyukyuusya)) Then
                    serviceData.SetNeedOfCare3("1")
                ElseIf "1".Equals(tokens(CSVIndex.Youkaigo3Jyukyuusya)) Then
                    serviceData.SetNeedOfCare3("0")
                End If
                '要介護4（暫定対応）
                If "2".Equals(tokens(CSVIndex.Youkaigo4Jyukyuusya)) Then
                    serviceData.SetNeedOfCare4("1")
                ElseIf "1".Equals(tokens(CSVIndex.Youkaigo4Jyukyuusya)) Then
                    serviceData.SetNeedOfCare4("0")
                End If
                '要介護5（暫定対応）
                If "2".Equals(tokens(CSVIndex.Youkaigo5Jyukyuusya)) Then
                    serviceData.SetNeedOfCare5("1")
                ElseIf "1".Equals(tokens(CSVIndex.Youkaigo5Jyukyuusya)) Then
                    serviceData.SetNeedOfCare5("0")
                End If
                ' In the 24-column layout these two fields move to indices 22 and 23.
                serviceData.SetKkhitkKbn(tokens(CSVIndex.KkhitkKbn24))
                serviceData.SetCreateYMD(tokens(CSVIndex.SakusDate24))
            Else
                serviceData.SetKkhitkKbn(tokens(CSVIndex.KkhitkKbn))
                serviceData.SetCreateYMD(tokens(CSVIndex.SakusDate))
            End If

            '算定単位が回（ex.週1回）だった場合は単位数区分を他にする
            If tokens(CSVIndex.CalcUnit).Equals("03") Then
                ' Calculation unit "03" sets the unitage type to "06"; for other units the unitage
                ' type is not set here.
                serviceData.SetUnitageType("06")
            End If

            '摘要条件
            '通常は条件がないので"99"を設定
            serviceData.SetRemarksCondition("99")

            ' Every entity from this loader gets service division "5".
            serviceData.SetServiceKbn("5")

            'サービス種類コードがA2、A6、AFの場合、総合事業サービス区分は2を設定する
            If tokens(CSVIndex.ServiceKindCode).Equals("A2") OrElse tokens(CSVIndex.ServiceKindCode).Equals("A6") OrElse tokens(CSVIndex.ServiceKindCode).Equals("AF") Then
                ' For other kind codes the category type is not set here.
                serviceData.SetSogoServiceCategoryType("2")
            End If

            ' Every row of one Load gets the same date string, computed once before the loop.
            serviceData.SetTrkmYmd(sysYMD)

            Return serviceData

        End Function

        ''' <summary>
        ''' 取り込み不可フラグを更新する。
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub ChangeShikyuFlag() Implements IServiceMasterFileLoader.ChangeShikyuFlag
            ' Lets the caller restore the default after a WKW080 abort, so the next Load refuses
            ' nonzero Skulmt values again instead of zeroing them.
            Shikyuflag = True
        End Sub


        ''' <summary>
        ''' getErrorArray()
        ''' </summary>
        ''' <returns>String[Integer]</returns>
        ''' <remarks></remarks>
        Public Function getErrorArray() As String() Implements IServiceMasterFileLoader.getErrorArray

            '取込件数、エラー件数、エラーログファイル名、コンソール出力用エラーログ、エラーログ
            Dim returnArray(4) As String

            '取込件数
            returnArray(0) = (lineNum - 1).ToString

            'エラー件数
            returnArray(1) = errorArray.Count.ToString

            'エラーログまたようは10件までにする
            Dim errorLogLength As Integer = 9
            ' errorLogLength is the last index shown on the console. Three errors give 2, so all
            ' three lines appear; exactly ten give 9, all ten. Twelve give 9: the first ten, then
            ' "他" on its own line. None give -1, so the loop below never runs and slot 3 is empty.
            If Not (errorArray.Count > 10) Then
                errorLogLength = errorArray.Count - 1
            End If

            'エラーログファイル作成
            returnArray(2) = errorLogFileName

            'コンソール出力用エラーログ作成
            Dim line As String = String.Empty
            '改行
            Dim space As String = System.Environment.NewLine
            ' コンソール出力用エラーログ
            For i As Integer = 0 To errorLogLength
                ' Shown lines are joined with the platform newline, with none after the last one.
                line = line + errorArray.Item(i).ToString
                If i <> errorLogLength Then
                    line += space
                End If
            Next
            If (errorArray.Count > 10) Then
                line = line + space + "他"
            End If
            returnArray(3) = line

            'エラーログ作成
            Dim onError As String = String.Empty
            ' Unlike the console text, every message is included here, each followed by a newline,
            ' so this text is non-empty exactly when at least one error was recorded.
            For i As Integer = 0 To errorArray.Count - 1
                onError = onError + errorArray.Item(i).ToString + space
            Next
            returnArray(4) = onError
            ' Slot 0 is lineNum minus one: the number of lines read by the last Load, counting
            ' rejected and skipped lines. It is "-1" if no Load has run yet.
            Return returnArray
        End Function


        ''' <summary>
        '''errorArray()
        ''' </summary>
        ''' <param name="errorMessage">errorMessage</param>
        ''' <remarks></remarks>
        Public Sub addErrorToArray(ByVal errorMessage As String)
            ' Public, so callers can add messages that then appear in getErrorArray's counts and
            ' texts until the next Load clears the list.
            errorArray.Add(errorMessage)
        End Sub

    End Class

End Namespace
