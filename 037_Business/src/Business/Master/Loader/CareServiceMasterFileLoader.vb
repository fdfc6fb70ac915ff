Imports System.IO
Imports Business.Master.TO
Imports Util.Resource
Imports Util.Logger

Namespace Business.Master.Loader
    ''' <summary>
    ''' Loads the care-service code master CSV into CareService records, one per row except service
    ''' kind "50". Load keeps its working state in locals, so calls on the shared instance start
    ''' fresh.
    ''' </summary>
    Public Class CareServiceMasterFileLoader
        Inherits CSVFileLoader
        Implements ICareServiceMasterFileLoader

        ''' <summary>
        ''' Minimum field count per row, one past the highest column read unconditionally. Longer
        ''' rows are accepted.
        ''' </summary>
        Private Const ValidTokenCount As Integer = CSVIndex.KaigoSyokuinBaseup + 1

        ''' <summary>
        ''' Zero-based field positions in a row after splitting on commas. The members are not in
        ''' column order (Support1 and Support2 sit at 145 and 146, between ProgressSupport at 23
        ''' and Care1 at 24), and several columns, such as 2, are never read. ValidTokenCount is
        ''' derived from KaigoSyokuinBaseup, so adding a member above 372 without raising that
        ''' constant lets rows too short for the new column pass the count check and then fail with
        ''' an index error when the column is read.
        ''' </summary>
        Private Enum CSVIndex As Integer
            ServiceKindCode = 0
            ServiceItemCode = 1
            StartDate = 3
            EndDate = 4
            ServiceName = 5
            Unitage = 6
            UnitageType = 7
            CalcUnit = 8
            CombType = 14
            OverLossType = 15
            ManagementStandard = 19
            OfficeType = 20
            AllocationType = 21
            NonSupport = 22
            ProgressSupport = 23
            Support1 = 145
            Support2 = 146
            Care1 = 24
            Care2 = 25
            Care3 = 26
            Care4 = 27
            Care5 = 28
            OldMeasure = 29
            EmergencyCalc = 33
            CalcType = 34
            RequiredStartTime = 37
            RequiredEndTime = 38
            kgsn1 = 40
            kgsn2 = 41
            kgsn3 = 42
            kgsn4 = 43
            kgsn5 = 44
            kgsn6 = 45
            kgsn7 = 46
            kgsn8 = 47
            kgsn9 = 48
            kgsn10 = 49
            kgsn11 = 50
            kgsn12 = 51
            kgsn13 = 52
            ServiceRoomType = 56
            FacilityType = 58
            KindNumCalcType = 59
            Remarks = 80
            PaymentLimit = 81
            CalcPriod = 82
            LimitCount = 83
            SpecialArea = 84
            ExerciseSystem = 87
            Rehabilitation = 91
            NightWork = 95
            AcknowledgWing = 99
            ServiceCondition = 140
            AcceptUserCount = 141
            SpecialOfficeType = 142
            OutServiceKindCode = 143
            BigOfficeCalcType = 144
            SpecialOfficeCare = 147
            TerminalCareSystem = 148
            NutritionSystem = 149
            OralUpgradeSystem = 150
            YoungCareSystem = 151
            EmergencySystem = 152
            NightCareSystem = 153
            SpecialOfficeSupport = 154
            UnitCareSystem = 155
            SeriousSystem = 156
            SemiUnitCare = 157
            SafetySystem = 158
            PhysicalConstraint = 159
            HomeShareSystem = 160
            MotorAbilitySystem = 161
            OfficeGrade = 162    '事業所評価加算
            MedicalLinkSystem = 163
            SmallHomeSystem = 164
            ServiceType = 176
            ServiceOfferContent = 32
            SmallOfficeZoneType = 206
            SmallOfficeScopeType = 207
            ServiceZoneType = 221
            Syoguksn = 253
            UnitageSyoguksn = 256
            DpcKbn = 292
            SybsgsnKbn1 = 297     '処遇改善加算Ⅰ
            SybsgsnKbn2 = 298     '処遇改善加算Ⅱ
            SybsgsnKbn3 = 299     '処遇改善加算Ⅲ
            SybsgsnKbn4 = 300     '処遇改善加算Ⅰ令和６年度新設
            SybsgsnKbn5 = 301     '処遇改善加算Ⅱ令和６年度新設
            SybsgsnKbn6 = 302     '処遇改善加算Ⅲ令和６年度新設
            SybsgsnKbn7 = 303     '処遇改善加算Ⅳ
            Ttjgsksn4Kbn = 320    '特定処遇改善加算Ⅳ
            TercaremngKbn = 321   ' ターミナルケアマネジメント加算
            KaigoSyokuinTokutei = 352   '介護職員等特定処遇改善加算（Ⅰ）
            AcceptUserCountAdd = 355    '加算日数計算上の定員
            KansenTiaou = 353     '感染症対応種加算
            IkouMitei = 363       '移行支援加算（単位）
            TokuteiV = 365        '特定加算 生産性向上推進体制加算(1月につき)
            KaigoSyokuinBaseup = 372 '介護職員等ベースアップ等支援加算
            KaigoGyakutaiBoushi = 271
            KaigoSatelliteTaisei = 327
            GyomuKeizokuKeikaku = 313

        End Enum

        ''' <summary>
        ''' Created once when the type initialises. GetInstance always returns this same object.
        ''' </summary>
        Private Shared singleton As CareServiceMasterFileLoader = New CareServiceMasterFileLoader()

        ' コンストラクタはprivateでコーダーに隠蔽する
        Private Sub New()
        End Sub

        ' **************************************************************************
        ' * プロセス名  : 唯一のインスタンスを返す
        ' **************************************************************************
        Public Shared Function GetInstance() As CareServiceMasterFileLoader
            ' The instance is built by the shared field initialiser before any shared member is
            ' used, so this only hands it back and creates nothing lazily.
            Return singleton
        End Function

        ' **************************************************************************
        ' * プロセス名  : ファイルの読み込み
        ' **************************************************************************
        Public Function Load(ByVal filePath As String) As IList Implements ICareServiceMasterFileLoader.Load

            ' Declared before the Try so the Finally block can see it and close whatever LoadFile
            ' returned.
            Dim sr As StreamReader = Nothing
            Try

                '共通処理（読み込み処理・仕様チェック）
                sr = LoadFile(filePath)

                ' The initial capacity only avoids regrowth on a large file. TrimToSize below
                ' releases the unused slots.
                Dim list As ArrayList = New ArrayList(33000)   ' TO の一覧
                ' Counts every line read, including skipped kind-50 rows, so the error message
                ' points at the physical line.
                Dim lineNo As Integer = 1
                ' Peek returns -1 only at end of stream, so a file ending in a newline yields no
                ' extra empty row. A blank line in the middle is still read, splits into one field
                ' and fails the count check below.
                While sr.Peek() >= 0
                    ' Every comma starts a new field, and quote characters get no special
                    ' treatment.
                    Dim tokens As String() = sr.ReadLine().Split(",".ToCharArray)
                    '件数チェック
                    If (tokens.Length < ValidTokenCount) Then
                        Dim args() As Object = {filePath, lineNo, ValidTokenCount, tokens.Length}
                        Dim ex As InvalidCsvDataException = New InvalidCsvDataException(ErrorMessageResource.GetInstance.GetMessage("LOD002", args), tokens)
                        ' The split fields are logged together with the exception, so the log
                        ' shows the offending row's content as well as the message.
                        LogUtil.WriteLog(ex, tokens)
                        ' Throwing here abandons the local list, so one short row anywhere means
                        ' the caller gets no records at all, not the rows read before it.
                        Throw ex
                    End If

                    ' サービス種類コード=50(その他)の場合は読み飛ばす
                    If Not tokens(CSVIndex.ServiceKindCode).Equals("50") Then
                        ' The kind test is an exact string match, so "050" or " 50" are not
                        ' skipped. Parse exceptions from inside AssembleCareService also end Load,
                        ' but they are neither wrapped nor logged here and carry no line number.
                        list.Add(AssembleCareService(tokens))
                    End If

                    ' The first line read is number 1, and nothing here treats it as a header, so
                    ' a header line would be checked and assembled like any data row.
                    lineNo += 1
                End While
                list.TrimToSize()
                ' Assigning to the function name sets the return value without leaving the Try, so
                ' the Finally still closes the reader. The result is a non-generic IList of
                ' CareService objects, so callers must cast each item.
                Load = list

            Finally
                ' sr is still Nothing when LoadFile threw before opening the file.
                If (sr IsNot Nothing) Then
                    ' Runs on a normal return and when an exception is propagating, so the file
                    ' handle is released even when a bad row aborts the load.
                    sr.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' ファイル名のチェック処理
        ''' </summary>
        ''' <param name="filePath"></param>
        ''' <remarks></remarks>
        Public Overrides Sub CheckMasterFile(filePath As String)

            'ファイル名で検証
            If (Path.GetFileName(filePath).StartsWith("KM") = False) Then
                ' Only the file name is tested, not the directory. StartsWith is case-sensitive,
                ' so "km…" is rejected.
                Dim ex As InvalidFileException = New InvalidFileException(ErrorMessageResource.GetInstance.GetMessage("LOD001", {filePath}))
                ' The full path, not just the file name, goes into both the message and the log.
                ' Example: a path ending in "\KM\service.csv" fails because the name "service.csv"
                ' does not start with "KM", even though a folder in the path does.
                LogUtil.WriteLog(ex, "ファイルパス:" & filePath)
                Throw ex
            End If
        End Sub

        ' **************************************************************************
        ' * プロセス名  : TOの作成
        ' **************************************************************************
        Private Function AssembleCareService(ByVal tokens() As String) As CareService

            ' The sections below fill, in order, the record's own fields, then the object returned
            ' by GetControlConfiguration, the one from GetSearchConfiguration and the one from
            ' GetCalcConstraint.
            Dim careService As CareService = New CareService()

            ' 種類区分の設定
            Select Case tokens(CSVIndex.ServiceType)
                ' Values other than "1", "2" and "3" leave the type unset here. The Select at the
                ' end of the method sets it again and maps every other value to KindType, so that
                ' later Select decides the stored type.
                Case "1"
                    careService.SetServiceType(ServiceType.KindType)
                Case "2"
                    careService.SetServiceType(ServiceType.ItemType)
                Case "3"
                    careService.SetServiceType(ServiceType.ExtType)
            End Select

            ' 共通部分のTOに値を詰める
            careService.SetServiceKindCode(tokens(CSVIndex.ServiceKindCode))
            ' Codes and names are stored exactly as split, with no trimming, so surrounding spaces
            ' or quote characters remain part of the value.
            careService.SetServiceItemCode(tokens(CSVIndex.ServiceItemCode))
            ' StartDate stays a string. Later tests compare it with ">=" against eight-digit
            ' "yyyyMMdd" literals, which gives date order for eight-digit values such as
            ' "20240401". A blank date compares lower than any of them.
            careService.SetStartDate(tokens(CSVIndex.StartDate))
            careService.SetEndDate(tokens(CSVIndex.EndDate))
            careService.SetServiceName(tokens(CSVIndex.ServiceName))
            ' Blank gives 0. Otherwise Integer.Parse throws on non-numeric text, which ends the
            ' whole load.
            If tokens(CSVIndex.Unitage).Equals(String.Empty) Then
                careService.SetUnitage(0)
            Else
                ' Integer.Parse follows the current culture and accepts surrounding whitespace and
                ' a leading sign. "12a" or "1.5" throws FormatException.
                careService.SetUnitage(Integer.Parse(tokens(CSVIndex.Unitage)))
            End If
            careService.SetUnitageType(tokens(CSVIndex.UnitageType))
            careService.SetCalcUnit(tokens(CSVIndex.CalcUnit))
            ' CombType is stored raw. The day-type test below reads the same column and treats
            ' exactly "3" as excluding.
            careService.SetCombType(tokens(CSVIndex.CombType))
            ' If all nine care-level columns are blank, every level becomes eligible ("1"). If any
            ' one is filled, the blanks become "0". Example: only Care1 = "1" gives Care1 "1" and
            ' the other eight "0".
            If tokens(CSVIndex.NonSupport).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.ProgressSupport).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Support1).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Support2).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care1).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care2).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care3).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care4).Equals(String.Empty) AndAlso _
                tokens(CSVIndex.Care5).Equals(String.Empty) Then
                '全てがカラの場合は、（自立/要支援1/要支援2/要介護1/要介護2/要介護3/要介護4/要介護5に対応する）
                ' 全てに"1"をセットする
                careService.SetNonSupport("1")
                careService.SetProgressSupport("1")
                careService.SetNeedOfSupport1("1")
                careService.SetNeedOfSupport2("1")
                careService.SetNeedOfCare1("1")
                careService.SetNeedOfCare2("1")
                careService.SetNeedOfCare3("1")
                careService.SetNeedOfCare4("1")
                careService.SetNeedOfCare5("1")
            Else
                ' （自立/要支援1/要支援2/要介護1/要介護2/要介護3/要介護4/要介護5に対応する)
                ' いずれか１つがセットされている場合、NULLを"0"に変換する
                careService.SetNonSupport(convertNullTo0(tokens(CSVIndex.NonSupport)))
                ' convertNullTo0 keeps any non-blank text as it is, so a filled column such as
                ' "1", or even "x", passes through while the blank ones become "0".
                careService.SetProgressSupport(convertNullTo0(tokens(CSVIndex.ProgressSupport)))
                careService.SetNeedOfSupport1(convertNullTo0(tokens(CSVIndex.Support1)))
                careService.SetNeedOfSupport2(convertNullTo0(tokens(CSVIndex.Support2)))
                careService.SetNeedOfCare1(convertNullTo0(tokens(CSVIndex.Care1)))
                careService.SetNeedOfCare2(convertNullTo0(tokens(CSVIndex.Care2)))
                careService.SetNeedOfCare3(convertNullTo0(tokens(CSVIndex.Care3)))
                careService.SetNeedOfCare4(convertNullTo0(tokens(CSVIndex.Care4)))
                careService.SetNeedOfCare5(convertNullTo0(tokens(CSVIndex.Care5)))
            End If
            careService.SetOldMeasure(tokens(CSVIndex.OldMeasure))
            ' The calc period is stored raw. The same column also drives the limit-count rule and
            ' the day-type exclusions below, so changing its format affects all three.
            careService.SetCalcPriod(tokens(CSVIndex.CalcPriod))
            ' Blank gives 0. Calc period 10/11/12 gives 0 before the count is parsed, so a
            ' non-numeric count there is never converted. A count of 100 or more gives 0. Example:
            ' period "01", count "3" → 3; count "120" → 0. A non-numeric count under other periods
            ' throws and aborts the load.
            If tokens(CSVIndex.LimitCount).Equals(String.Empty) Then
                careService.SetLimitCount(0)
            Else
                'Verupによる変更対応---------------------------
                Dim strCalcPriod As String = tokens(CSVIndex.CalcPriod)
                '算定期間が「10」「11」「12」の場合、または算定回数限度が100以上の場合は算定限度値に０をセット
                If strCalcPriod = "10" OrElse strCalcPriod = "11" OrElse strCalcPriod = "12" Then
                    ' For periods "10", "11" and "12" the limit is 0 whatever the count column
                    ' holds. Example: period "11", count "5" gives 0.
                    careService.SetLimitCount(0)
                ElseIf CType(tokens(CSVIndex.LimitCount), Integer) >= 100 Then
                    ' Example: period "01", count "99" falls to the Else and stores 99. Count
                    ' "100" lands here and stores 0.
                    careService.SetLimitCount(0)
                Else
                    '------------------------------------
                    careService.SetLimitCount(CType(tokens(CSVIndex.LimitCount), Integer))
                End If

            End If

            careService.SetRemarksCondition(tokens(CSVIndex.Remarks))
            ' Ver48 DPC算定
            If tokens.Length > 292 Then
                ' Index 292 exists only when the row has at least 293 fields, hence the Length >
                ' 292 test. A blank DPC column becomes "0", and any other text is kept.
                careService.SetDPCFlag(convertNullTo0(tokens(CSVIndex.DpcKbn)))
            Else
                careService.SetDPCFlag("0")
            End If

            ' 制御パラメータの設定
            ' Ver45.
            Dim controlCf As ServiceControlConfiguration = careService.GetControlConfiguration()
            ' Day type "2" requires calc unit "02" and every exclusion to pass. Example: unit 02,
            ' comb 1, period 01, emergency blank → "2". The same row with period 05 → "1".
            If (tokens(CSVIndex.CalcUnit).Equals("02") AndAlso
                Not tokens(CSVIndex.CombType).Equals("3") AndAlso
                Not tokens(CSVIndex.CalcPriod).Equals("05") AndAlso
                Not tokens(CSVIndex.CalcPriod).Equals("06") AndAlso
                Not tokens(CSVIndex.CalcPriod).Equals("13") AndAlso
                Not tokens(CSVIndex.CalcPriod).Equals("17") AndAlso
                Not tokens(CSVIndex.CalcPriod).Equals("22") AndAlso
                Not convertNullTo0(tokens(CSVIndex.EmergencyCalc)).Equals("1") AndAlso
                Not convertNullTo0(tokens(CSVIndex.EmergencyCalc)).Equals("2")) Then
                ' CalcUnit and CombType are compared raw, so " 02" or "2" do not count as "02". A
                ' blank emergency column is normalised to "0" before the test, so a blank passes
                ' that exclusion.
                controlCf.SetServiceDayType("2")
            Else
                ' Any row that fails one condition lands here, including every row whose calc unit
                ' is not "02". Example: unit "02", comb "3" gives "1".
                controlCf.SetServiceDayType("1")
            End If
            ' A blank payment limit counts as "0". Any other value, not just "1", gives "1".
            If convertNullTo0(tokens(CSVIndex.PaymentLimit)).Equals("0") Then
                controlCf.SetSupplyLimitType("0")
            Else
                controlCf.SetSupplyLimitType("1")
            End If
            ' Stores the same normalised value the day-type test used: blank becomes "0", while
            ' "1", "2" and other text pass through.
            controlCf.SetEmergencyCalcType(convertNullTo0(tokens(CSVIndex.EmergencyCalc)))
            ' Cases 1–3 set only one of the two flags and leave the other as it was. Only the Else
            ' branch sets both to "0".
            Select Case tokens(CSVIndex.CalcType)
                Case "1"
                    controlCf.SetOvernightType("1")
                Case "2"
                    ' Example: calc type "2" sets the consultation flag to "1" but never touches
                    ' the overnight flag, so that flag keeps whatever a new CareService starts
                    ' with.
                    controlCf.SetConsultationType("1")
                Case "3"
                    controlCf.SetOvernightType("3")
                ' Blank and every value other than "1", "2" or "3" land here, in the only branch
                ' that sets both flags.
                Case Else
                    controlCf.SetOvernightType("0")
                    controlCf.SetConsultationType("0")
            End Select
            ' Stored raw, so blank stays blank, unlike the next two values, which turn blank into
            ' "0".
            controlCf.SetServiceRoomType(tokens(CSVIndex.ServiceRoomType))
            controlCf.SetManagementStandard(convertNullTo0(tokens(CSVIndex.ManagementStandard)))
            controlCf.SetKindNumCalcType(convertNullTo0(tokens(CSVIndex.KindNumCalcType)))
            ' Condition "06" is stored as "05". Every other value, including blank, is passed
            ' through unchanged.
            If tokens(CSVIndex.ServiceCondition).Equals("06") Then
                controlCf.SetServiceCondition("05")
            Else
                controlCf.SetServiceCondition(tokens(CSVIndex.ServiceCondition))
            End If
            ' Only kinds 43 and 46 also get the add-day capacity. For other kinds it is not set.
            If tokens(CSVIndex.ServiceKindCode).Equals("43") OrElse
               tokens(CSVIndex.ServiceKindCode).Equals("46") Then
                ' Kinds "43" and "46" also read column 355. Both branches store column 141 as the
                ' capacity.
                controlCf.SetAcceptUserCountAdd(tokens(CSVIndex.AcceptUserCountAdd))
                controlCf.SetAcceptUserCount(tokens(CSVIndex.AcceptUserCount))
            Else
                controlCf.SetAcceptUserCount(tokens(CSVIndex.AcceptUserCount))
            End If
            ' Special office type and big-office calc type turn blank into "0", while the external
            ' service kind code between them is stored raw.
            controlCf.SetSpecialOfficeType(convertNullTo0(tokens(CSVIndex.SpecialOfficeType)))
            controlCf.SetExternalServiceKindCode(tokens(CSVIndex.OutServiceKindCode))
            controlCf.SetBigOfficeCalcType(convertNullTo0(tokens(CSVIndex.BigOfficeCalcType)))

            ' Ver.60
            Select Case tokens(CSVIndex.ServiceOfferContent)
                ' Only "1", "2" and "3" are kept as they are.
                Case "1"
                    controlCf.SetServiceOfferContent("1")
                Case "2"
                    controlCf.SetServiceOfferContent("2")
                Case "3"
                    controlCf.SetServiceOfferContent("3")
                ' Blank and any other value, including "0" or "4", give "0".
                Case Else
                    controlCf.SetServiceOfferContent("0")
            End Select
            ' ver34 新規
            ' 小規模多機能の場合サービス提供地域毎に区分されている加算を有効と考える
            If tokens(CSVIndex.SmallOfficeZoneType).Equals("2") OrElse tokens(CSVIndex.SmallOfficeScopeType).Equals("2") Then
                ' Either column being "2" sets both stored values to "2", so the two always match.
                ' Example: zone "2", scope "1" gives "2" and "2". Zone "1", scope "" gives "0" and
                ' "0".
                controlCf.SetSmallOfficeZoonType("2")
                controlCf.SetSmallOfficeScopeType("2")
            Else
                controlCf.SetSmallOfficeZoonType("0")
                controlCf.SetSmallOfficeScopeType("0")
            End If

            ' Ver.44 サービス提供地域区分
            If tokens(CSVIndex.ServiceZoneType).Equals("2") Then
                ' Only "2" is kept. Blank and every other value store "0".
                controlCf.SetServiceZoneType("2")
            Else
                controlCf.SetServiceZoneType("0")
            End If


            ' 処遇改善加算区分の格納
            If tokens(CSVIndex.Syoguksn).Equals("2") OrElse
               tokens(CSVIndex.Syoguksn).Equals("3") OrElse
               tokens(CSVIndex.Syoguksn).Equals("4") OrElse
               tokens(CSVIndex.Syoguksn).Equals("5") OrElse
               tokens(CSVIndex.Syoguksn).Equals("6") OrElse
               tokens(CSVIndex.Syoguksn).Equals("7") OrElse
               tokens(CSVIndex.Syoguksn).Equals("8") OrElse
               tokens(CSVIndex.Syoguksn).Equals("9") OrElse
               tokens(CSVIndex.Syoguksn).Equals("A") OrElse
               tokens(CSVIndex.Syoguksn).Equals("B") OrElse
               tokens(CSVIndex.Syoguksn).Equals("C") OrElse
               tokens(CSVIndex.Syoguksn).Equals("D") OrElse
               tokens(CSVIndex.Syoguksn).Equals("E") OrElse
               tokens(CSVIndex.Syoguksn).Equals("F") OrElse
               tokens(CSVIndex.Syoguksn).Equals("G") OrElse
               tokens(CSVIndex.Syoguksn).Equals("H") OrElse
               tokens(CSVIndex.Syoguksn).Equals("J") OrElse
               tokens(CSVIndex.Syoguksn).Equals("K") OrElse
               tokens(CSVIndex.Syoguksn).Equals("L") OrElse
               tokens(CSVIndex.Syoguksn).Equals("M") OrElse
               tokens(CSVIndex.Syoguksn).Equals("N") OrElse
               tokens(CSVIndex.Syoguksn).Equals("P") OrElse
               tokens(CSVIndex.Syoguksn).Equals("R") OrElse
               tokens(CSVIndex.Syoguksn).Equals("S") OrElse
               tokens(CSVIndex.Syoguksn).Equals("T") Then
                ' The accepted codes are "2" to "9" and the capital letters A to T except I, O and
                ' Q. The test is case-sensitive. Example: "C" is stored as "C", while "c", "1" and
                ' "I" store "".
                controlCf.SetSyoguksn(tokens(CSVIndex.Syoguksn))
            Else
                controlCf.SetSyoguksn("")
            End If

            '種類区分が"その他"のための単位数
            If tokens(CSVIndex.UnitageSyoguksn).Equals(String.Empty) Then
                ' Same rule as Unitage: blank gives 0. Otherwise Integer.Parse runs, and its
                ' FormatException aborts the load.
                careService.SetUnitageSyoguksn(0)
            Else
                careService.SetUnitageSyoguksn(Integer.Parse(tokens(CSVIndex.UnitageSyoguksn)))
            End If

            ' 検索用パラメータの設定
            Dim configuration As ServiceSearchConfiguration = careService.GetSearchConfiguration()
            ' A blank special-area column becomes "0". Other text is kept.
            configuration.SetSpecialAreaAdder(convertNullTo0(tokens(CSVIndex.SpecialArea)))
            ' オーバー低下区分の追加
            configuration.SetOverLossType(tokens(CSVIndex.OverLossType))
            ' Over-loss type and office type are stored raw, blanks included.
            configuration.SetOfficeType(tokens(CSVIndex.OfficeType))
            ' Short.Parse throws on non-numeric text or values outside -32768..32767, which ends
            ' the load.
            If (tokens(CSVIndex.RequiredStartTime).Equals(String.Empty)) Then
                '必要時間開始区分
                configuration.SetRequiredStartTime(0)
            Else
                '必要時間開始区分
                configuration.SetRequiredStartTime(Short.Parse(tokens(CSVIndex.RequiredStartTime)))
            End If
            ' The end time follows the same rule as the start time: blank gives 0, otherwise
            ' Short.Parse runs, so both values fit in -32768..32767.
            If (tokens(CSVIndex.RequiredEndTime).Equals(String.Empty)) Then
                '必要時間終了区分
                configuration.SetRequiredEndTime(0)
            Else
                '必要時間終了区分
                configuration.SetRequiredEndTime(Short.Parse(tokens(CSVIndex.RequiredEndTime)))
            End If
            ' These six columns are stored raw, with no "0" substitution for blanks.
            configuration.SetFacilityType(tokens(CSVIndex.FacilityType))
            configuration.SetAllocationType(tokens(CSVIndex.AllocationType))
            configuration.SetExerciseSystem(tokens(CSVIndex.ExerciseSystem))
            configuration.SetRehabilitation(tokens(CSVIndex.Rehabilitation))
            configuration.SetNightWorkBase(tokens(CSVIndex.NightWork))
            configuration.SetAcknowledgmentWing(tokens(CSVIndex.AcknowledgWing))
            ' Each column is checked against the row length first. Rows ending before a column
            ' count it as not "2", and any single "2" among the seven gives "2".
            If ((tokens.Length > CSVIndex.SybsgsnKbn1 AndAlso tokens(CSVIndex.SybsgsnKbn1).Equals("2")) OrElse
                (tokens.Length > CSVIndex.SybsgsnKbn2 AndAlso tokens(CSVIndex.SybsgsnKbn2).Equals("2")) OrElse
                (tokens.Length > CSVIndex.SybsgsnKbn3 AndAlso tokens(CSVIndex.SybsgsnKbn3).Equals("2")) OrElse
                (tokens.Length > CSVIndex.SybsgsnKbn4 AndAlso tokens(CSVIndex.SybsgsnKbn4).Equals("2")) OrElse
                (tokens.Length > CSVIndex.SybsgsnKbn5 AndAlso tokens(CSVIndex.SybsgsnKbn5).Equals("2")) OrElse
                (tokens.Length > CSVIndex.SybsgsnKbn6 AndAlso tokens(CSVIndex.SybsgsnKbn6).Equals("2")) OrElse
                (tokens.Length > CSVIndex.SybsgsnKbn7 AndAlso tokens(CSVIndex.SybsgsnKbn7).Equals("2"))) Then
                configuration.SetSybsgsn("2")
            Else
                ' Example: all seven columns blank or "1" gives "0". A "2" in column 300 alone
                ' gives "2".
                configuration.SetSybsgsn("0")
            End If

            ' "2" when unit type is 03/07 with condition 32, or for kind 43 starting on or after
            ' 20240401 with condition 32 whatever the unit type.
            If (((tokens(CSVIndex.UnitageType).Equals("03") OrElse tokens(CSVIndex.UnitageType).Equals("07")) AndAlso _
                tokens(CSVIndex.ServiceCondition).Equals("32")) OrElse _
                (tokens(CSVIndex.ServiceKindCode).Equals("43") AndAlso
                        tokens(CSVIndex.StartDate) >= "20240401" AndAlso tokens(CSVIndex.ServiceCondition).Equals("32"))) Then
                ' Because the date test is a string comparison, "20240331" fails and "20240401"
                ' passes. Example: kind "43", unit type "01", start "20240501", condition "32"
                ' gives "2". The same row starting "20240301" gives "0".
                configuration.SetSmbldgsn("2")
            Else
                configuration.SetSmbldgsn("0")
            End If

            ' Column 320 needs at least 321 fields. Shorter rows get "0" instead of failing.
            If (tokens.Length > 320) Then
                ' A blank column becomes "0". Any other text is kept as it is.
                configuration.SetTtjgsksn4(convertNullTo0(tokens(CSVIndex.Ttjgsksn4Kbn)))    '特定処遇改善加算Ⅳ
            Else
                configuration.SetTtjgsksn4("0")
            End If
            ' Column 321 needs at least 322 fields. Shorter rows get "0".
            If (tokens.Length > 321) Then
                configuration.SetTercaremng(convertNullTo0(tokens(CSVIndex.TercaremngKbn)))    ' ターミナルケアマネジメント加算
            Else
                configuration.SetTercaremng("0")
            End If
            '介護職員特定処遇改善区分
            If tokens(CSVIndex.KaigoSyokuinTokutei).Equals("2") OrElse tokens(CSVIndex.KaigoSyokuinTokutei).Equals("3") Then
                ' Only "2" and "3" are kept. Blank, "1" and any other value store "".
                configuration.SetTokuteiSyoguksn(tokens(CSVIndex.KaigoSyokuinTokutei))
            Else
                configuration.SetTokuteiSyoguksn("")
            End If
            ' These three are stored raw, so unlike most flags here a blank stays blank.
            configuration.SetKansenTiaou(tokens(CSVIndex.KansenTiaou))
            configuration.SetIkouMitei(tokens(CSVIndex.IkouMitei))
            configuration.SetTokuteiV(tokens(CSVIndex.TokuteiV))
            ' "2" only when unit type 03/07 meets condition 38. Every other case gives "0".
            If (tokens(CSVIndex.UnitageType).Equals("03") OrElse tokens(CSVIndex.UnitageType).Equals("07")) Then
                If (tokens(CSVIndex.ServiceCondition).Equals("38")) Then
                    ' Example: unit type "07", condition "38" gives "2". Unit type "01", condition
                    ' "38" gives "0".
                    configuration.SetSeikatuRiha("2")
                Else
                    configuration.SetSeikatuRiha("0")
                End If
            Else
                configuration.SetSeikatuRiha("0")
            End If
            If (tokens(CSVIndex.ServiceCondition).Equals("42")) Then
                ' Condition "42" gives "2" regardless of unit type or kind. Anything else, blank
                ' included, gives "0".
                configuration.SetKaigoKansenTokurei("2")
            Else
                configuration.SetKaigoKansenTokurei("0")
            End If
            ' Only "2" is kept. Any other value is stored as "".
            If tokens(CSVIndex.KaigoSyokuinBaseup).Equals("2") Then
                configuration.SetBaseupSienKsn(tokens(CSVIndex.KaigoSyokuinBaseup))
            Else
                configuration.SetBaseupSienKsn("")
            End If
            ' 2024.04.01
            If (tokens(CSVIndex.StartDate) >= "20240401" AndAlso tokens(CSVIndex.ServiceKindCode).Equals("43")) AndAlso
                (tokens(CSVIndex.kgsn1).Equals("430012") OrElse
                tokens(CSVIndex.kgsn2).Equals("430012") OrElse
                tokens(CSVIndex.kgsn3).Equals("430012") OrElse
                tokens(CSVIndex.kgsn4).Equals("430012") OrElse
                tokens(CSVIndex.kgsn5).Equals("430012") OrElse
                tokens(CSVIndex.kgsn6).Equals("430012") OrElse
                tokens(CSVIndex.kgsn7).Equals("430012") OrElse
                tokens(CSVIndex.kgsn8).Equals("430012") OrElse
                tokens(CSVIndex.kgsn9).Equals("430012") OrElse
                tokens(CSVIndex.kgsn10).Equals("430012") OrElse
                tokens(CSVIndex.kgsn11).Equals("430012") OrElse
                tokens(CSVIndex.kgsn12).Equals("430012") OrElse
                tokens(CSVIndex.kgsn13).Equals("430012")) Then
                ' Kind "43" rows starting on or after 20240401 get "2" when any of the thirteen
                ' columns 40–52 holds exactly "430012". Example: start "20240601", kind "43",
                ' column 45 = "430012" gives "2".
                configuration.SetKaigoGyakutaiBoushi("2")
            ElseIf (tokens(CSVIndex.StartDate) >= "20240401" AndAlso tokens(CSVIndex.ServiceKindCode).Equals("46")) AndAlso
                (tokens(CSVIndex.kgsn1).Equals("460006") OrElse
                tokens(CSVIndex.kgsn2).Equals("460006") OrElse
                tokens(CSVIndex.kgsn3).Equals("460006") OrElse
                tokens(CSVIndex.kgsn4).Equals("460006") OrElse
                tokens(CSVIndex.kgsn5).Equals("460006") OrElse
                tokens(CSVIndex.kgsn6).Equals("460006") OrElse
                tokens(CSVIndex.kgsn7).Equals("460006") OrElse
                tokens(CSVIndex.kgsn8).Equals("460006") OrElse
                tokens(CSVIndex.kgsn9).Equals("460006") OrElse
                tokens(CSVIndex.kgsn10).Equals("460006") OrElse
                tokens(CSVIndex.kgsn11).Equals("460006") OrElse
                tokens(CSVIndex.kgsn12).Equals("460006") OrElse
                tokens(CSVIndex.kgsn13).Equals("460006")) Then
                ' Same test for kind "46" with code "460006". The two kind checks exclude each
                ' other, so at most one of the first two branches can apply.
                configuration.SetKaigoGyakutaiBoushi("2")
            Else
                ' Reached for rows before 20240401, for other kinds, or when no code matches.
                ' Column 271 uses "1" as its input value, but the stored flag is "2". Example:
                ' kind "11", column 271 = "1" gives "2". A blank gives "".
                If (tokens(CSVIndex.KaigoGyakutaiBoushi).Equals("1")) Then
                    configuration.SetKaigoGyakutaiBoushi("2")
                Else
                    configuration.SetKaigoGyakutaiBoushi("")
                End If
            End If

            ' 2024.04.01
            If (tokens(CSVIndex.StartDate) >= "20240401") Then
                ' Rows starting before 20240401, or with a unit type other than "03" or "07",
                ' never call SetKaigoKsyouService, so the record keeps whatever value a new
                ' CareService starts with.
                If (tokens(CSVIndex.UnitageType).Equals("03") OrElse tokens(CSVIndex.UnitageType).Equals("07")) Then
                    ' In VB, AndAlso binds tighter than OrElse, so the item-code test applies only
                    ' to kind "77". Kinds "73" and "75" qualify with any item code, while kind
                    ' "77" needs item "8200" or "8201".
                    If (tokens(CSVIndex.ServiceKindCode).Equals("73") OrElse
                        tokens(CSVIndex.ServiceKindCode).Equals("75") OrElse
                        tokens(CSVIndex.ServiceKindCode).Equals("77") AndAlso (tokens(CSVIndex.ServiceItemCode).Equals("8200") OrElse tokens(CSVIndex.ServiceItemCode).Equals("8201"))) Then
                        configuration.SetKaigoKsyouService("2")
                    Else
                        ' Example: kind "77", item "8100" gives "". Kind "73", item "8100" would
                        ' instead have given "2".
                        configuration.SetKaigoKsyouService("")
                    End If
                End If
            End If

            ' "2" needs both unit type 03/07 and column 327 = "2". Otherwise "".
            If (tokens(CSVIndex.UnitageType).Equals("03") OrElse tokens(CSVIndex.UnitageType).Equals("07")) AndAlso
                tokens(CSVIndex.KaigoSatelliteTaisei).Equals("2") Then
                '2023.08.01
                configuration.SetKaigoSatelliteTaisei("2")
            Else
                ' Example: unit type "03", column 327 = "1" gives "". Unit type "01", column 327 =
                ' "2" also gives "".
                configuration.SetKaigoSatelliteTaisei("")
            End If

            ' 2025.04.01
            If (tokens(CSVIndex.StartDate) >= "20250401" AndAlso tokens(CSVIndex.ServiceKindCode).Equals("43")) AndAlso
                (tokens(CSVIndex.kgsn1).Equals("430013") OrElse
                tokens(CSVIndex.kgsn2).Equals("430013") OrElse
                tokens(CSVIndex.kgsn3).Equals("430013") OrElse
                tokens(CSVIndex.kgsn4).Equals("430013") OrElse
                tokens(CSVIndex.kgsn5).Equals("430013") OrElse
                tokens(CSVIndex.kgsn6).Equals("430013") OrElse
                tokens(CSVIndex.kgsn7).Equals("430013") OrElse
                tokens(CSVIndex.kgsn8).Equals("430013") OrElse
                tokens(CSVIndex.kgsn9).Equals("430013") OrElse
                tokens(CSVIndex.kgsn10).Equals("430013") OrElse
                tokens(CSVIndex.kgsn11).Equals("430013") OrElse
                tokens(CSVIndex.kgsn12).Equals("430013") OrElse
                tokens(CSVIndex.kgsn13).Equals("430013")) Then
                ' Same structure as the 2024 block, but from 20250401, with code "430013" for kind
                ' "43" searched across columns 40–52.
                configuration.SetKaigoGyomuKeikakuMisakutei("2")
            ElseIf (tokens(CSVIndex.StartDate) >= "20250401" AndAlso tokens(CSVIndex.ServiceKindCode).Equals("46")) AndAlso
                (tokens(CSVIndex.kgsn1).Equals("460010") OrElse
                tokens(CSVIndex.kgsn2).Equals("460010") OrElse
                tokens(CSVIndex.kgsn3).Equals("460010") OrElse
                tokens(CSVIndex.kgsn4).Equals("460010") OrElse
                tokens(CSVIndex.kgsn5).Equals("460010") OrElse
                tokens(CSVIndex.kgsn6).Equals("460010") OrElse
                tokens(CSVIndex.kgsn7).Equals("460010") OrElse
                tokens(CSVIndex.kgsn8).Equals("460010") OrElse
                tokens(CSVIndex.kgsn9).Equals("460010") OrElse
                tokens(CSVIndex.kgsn10).Equals("460010") OrElse
                tokens(CSVIndex.kgsn11).Equals("460010") OrElse
                tokens(CSVIndex.kgsn12).Equals("460010") OrElse
                tokens(CSVIndex.kgsn13).Equals("460010")) Then
                ' The kind "46" case uses code "460010". Only one of the two kind branches can
                ' match a row.
                configuration.SetKaigoGyomuKeikakuMisakutei("2")
            Else
                ' The fallback reads column 313, where again "1" in the file becomes "2". Example:
                ' start "20250301", kind "43", column 313 = "1" gives "2" even if a column among
                ' 40–52 holds "430013".
                If (tokens(CSVIndex.GyomuKeizokuKeikaku).Equals("1")) Then
                    configuration.SetKaigoGyomuKeikakuMisakutei("2")
                Else
                    configuration.SetKaigoGyomuKeikakuMisakutei("")
                End If
            End If

            ' 特定計算パラメータの設定
            Dim constraint As CalcConstraint = careService.GetCalcConstraint()
            ' Stored raw, unlike the following flags, which turn blank into "0".
            constraint.SetSpecialOfficeCare(tokens(CSVIndex.SpecialOfficeCare))
            ' Each of these turns a blank column into "0" and keeps any other text unchanged.
            constraint.SetTerminalCareSystem(convertNullTo0(tokens(CSVIndex.TerminalCareSystem)))
            constraint.SetNutritionSystem(convertNullTo0(tokens(CSVIndex.NutritionSystem)))
            constraint.SetOralUpgradeSystem(convertNullTo0(tokens(CSVIndex.OralUpgradeSystem)))
            constraint.SetYoungCareSystem(convertNullTo0(tokens(CSVIndex.YoungCareSystem)))
            constraint.SetEmergencySystem(convertNullTo0(tokens(CSVIndex.EmergencySystem)))
            constraint.SetNightCareSystem(convertNullTo0(tokens(CSVIndex.NightCareSystem)))
            constraint.SetSpecialOfficeSupport(convertNullTo0(tokens(CSVIndex.SpecialOfficeSupport)))
            constraint.SetUnitCareSystem(convertNullTo0(tokens(CSVIndex.UnitCareSystem)))
            constraint.SetSeriousSystem(convertNullTo0(tokens(CSVIndex.SeriousSystem)))
            constraint.SetSemiUnitCareSystem(convertNullTo0(tokens(CSVIndex.SemiUnitCare)))
            constraint.SetSafetySystem(convertNullTo0(tokens(CSVIndex.SafetySystem)))
            constraint.SetPhysicalConstraint(convertNullTo0(tokens(CSVIndex.PhysicalConstraint)))
            constraint.SetHomeShareSystem(convertNullTo0(tokens(CSVIndex.HomeShareSystem)))
            constraint.SetMotorAbilitySystem(convertNullTo0(tokens(CSVIndex.MotorAbilitySystem)))
            constraint.SetOfficeGrade(convertNullTo0(tokens(CSVIndex.OfficeGrade)))
            constraint.SetMedicalLinkSystem(convertNullTo0(tokens(CSVIndex.MedicalLinkSystem)))
            constraint.SetSmallHomeSystem(convertNullTo0(tokens(CSVIndex.SmallHomeSystem)))
            ' サービス種類区分の設定
            Select Case tokens(CSVIndex.ServiceType)
                ' This Select repeats the earlier one but adds Case Else, so blank or unknown type
                ' codes end up as KindType. Example: "4" gives KindType.
                Case "1"
                    careService.SetServiceType(ServiceType.KindType)
                Case "2"
                    careService.SetServiceType(ServiceType.ItemType)
                Case "3"
                    careService.SetServiceType(ServiceType.ExtType)
                Case Else
                    careService.SetServiceType(ServiceType.KindType)
            End Select

            ' 組み立てたTOを返す
            Return careService
        End Function


        ''' <summary>
        ''' Returns "0" for Nothing or "". Whitespace such as " " is returned unchanged.
        ''' </summary>
        Private Function convertNullTo0(ByVal str As String) As String
            Dim result = "0"
            ' The Is Nothing test comes first, so OrElse never calls Equals on a null reference.
            If str Is Nothing OrElse str.Equals(String.Empty) Then
                Return result
            Else
                Return str
            End If
        End Function

    End Class
End Namespace
