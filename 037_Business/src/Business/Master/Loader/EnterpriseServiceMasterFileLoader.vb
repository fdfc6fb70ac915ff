' Reads a comma-separated enterprise service master file into a list of EnterpriseService transfer
' objects, one per line. Load opens the file through the inherited LoadFile, splits each line on
' commas, rejects any line with fewer than ValidTokenCount fields, and passes the tokens to
' AssembleenterpriseService. That method maps fixed CSVIndex positions onto the service and onto
' its search and control configurations. The file name supplies the creation year-month, and the
' current date supplies the registration date. CheckMasterFile is a separate check that rejects
' files whose name does not start with "SM", and all per-file state lives in Load's locals.
Imports Business.Master.TO
Imports Util.Resource
Imports Util.Logger

Namespace Business.Master.Loader
''' -----------------------------------------------------------------------------
''' Project	 : 介護サービスマスタファイルローダークラス
''' Class	 : Business.Master.Loader.EnterpriseServiceMasterFileLoader
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 介護サービスマスタファイルローダークラス
''' </summary>
''' -----------------------------------------------------------------------------
Public Class EnterpriseServiceMasterFileLoader
    Inherits CSVFileLoader
    Implements IServiceMasterFileLoader

    ''' <summary>
    ''' The highest position read is KaigoSyokuinBaseup at 372, so a record needs 372 + 1 = 373
    ''' fields. If a column beyond 372 is added to CSVIndex without raising this, a short line fails
    ''' with IndexOutOfRangeException instead of the LOD002 error.
    ''' </summary>
    Private Const ValidTokenCount As Integer = CSVIndex.KaigoSyokuinBaseup + 1

    ''' <summary>
    ''' Created once when the class is first used and returned by GetInstance, so every caller of
    ''' the factory shares this object.
    ''' </summary>
    Private Shared singleton As New EnterpriseServiceMasterFileLoader

    Public Shared Function GetInstance() As EnterpriseServiceMasterFileLoader
        Return singleton
    End Function

    ''' <summary>
    ''' Private so that the shared field stays the only instance.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Zero-based field positions within a split line, with gaps for columns this loader does not
    ''' name. Support1 and Youshien1Jyukyuusya both name column 145, and Support2 and
    ''' Youshien2Jyukyuusya both name 146, so either name reads the same field.
    ''' </summary>
    Private Enum CSVIndex

        ServiceKindCode = 0         'サービス種類コード
        ServiceItemCode = 1         'サービス項目コード
        StartDate = 3               '開始年月日
        EndDate = 4                 '終了年月日
        ServiceName = 5             'サービス名称
        Unitage = 6                 '単位数
        UnitageType = 7             '単位数適用タイプ
        CalcUnit = 8                '算定単位
        CombType = 14               '組合せ
        OverLossType = 15           '過誤 
        ManagementStandard = 19     '対象サービス基準
        OfficeType = 20             '事業所指定区分
        AllocationType = 21         '割当区分
        NonSupport = 22             '非該当
        ProgressSupport = 23        '経過措置要支援
        Support1 = 145              '要支援１
        Support2 = 146              '要支援２
        Care1 = 24                  '要介護１
        Care2 = 25                  '要介護２
        Care3 = 26                  '要介護３
        Care4 = 27                  '要介護４
        Care5 = 28                  '要介護５
        OldMeasure = 29             '経過的要介護
        EmergencyCalc = 33          '緊急時算定
        CalcType = 34               '特タ算定
        RequiredStartTime = 37      '所要時間帯必要開始時間
        RequiredEndTime = 38        '所要時間帯必要終了時間
        ServiceRoomType = 56        'サービス提供主体・特養区分
        FacilityType = 58           '施設サービス種類
        KindNumCalcType = 59        '種類・数算定ルール
        Remarks = 80                '備考
        PaymentLimit = 81           '支給限界額算定回数
        CalcPriod = 82              '算定期間/算定回数上限期間
        LimitCount = 83             '算定回数＿期間上限値
        SpecialArea = 84            '特別地域加算等
        ExerciseSystem = 87         '体制強化加算
        Rehabilitation = 91         'リハビリテーションマネジメント加算
        NightWork = 95              '夜勤職員配置加算
        AcknowledgWing = 99         '重度者ケア体制加算
        ServiceCondition = 140      '地域密着型サービス種類
        AcceptUserCount = 141       '利用人数区分(必要利用者数)
        SpecialOfficeType = 142     '特養区分
        OutServiceKindCode = 143    '外部サービス利用型サービス種類コード
        BigOfficeCalcType = 144     '大規模事業所算定区分
        Youshien1Jyukyuusya = 145   '要支援１受給者
        Youshien2Jyukyuusya = 146   '要支援２受給者

        SpecialOfficeCare = 147     '特養区分加算等
        TerminalCareSystem = 148    '終末期ケア体制加算
        NutritionSystem = 149       '栄養改善系体制
        OralUpgradeSystem = 150     '口腔機能向上体制
        YoungCareSystem = 151       '若年性認知症ケア体制加算
        EmergencySystem = 152       '緊急時対応体制加算
        NightCareSystem = 153       '夜間看護体制加算
        SpecialOfficeSupport = 154  '個別支援加算
        UnitCareSystem = 155        'ユニットケア体制加算
        SeriousSystem = 156         '重度者体制加算
        SemiUnitCare = 157          '準ユニットケア体制加算
        SafetySystem = 158          '安全対策体制加算

        PhysicalConstraint = 159    '身体拘束廃止未実施減算
        HomeShareSystem = 160       '地域共生型サービスホーム共有体制加算
        MotorAbilitySystem = 161    '生活機能向上連携加算
        OfficeGrade = 162           '職員の割合
        MedicalLinkSystem = 163     '医療連携加算
        SmallHomeSystem = 164       '小規模生活単位型グループホーム看護職員配置加算

        '   追加
        ServiceType = 176           'サービスタイプ
        ServiceOfferContent = 32    'サービス提供内容
        SmallOfficeZoneType = 206   '小規模事業対象区域区分
        SmallOfficeScopeType = 207  '小規模事業対象範囲区分
        ServiceZoneType = 221       'サービス提供地域区分

        Syoguksn = 253      '障害区分

        UnitageSyoguksn = 256       '障害時用単位数
        NijiYobouJigyouTaisyousya = 259 '二次予防事業対象者（機能訓練指導員）
        SogoServiceCategoryType = 260 '総合事業従前サービス類型
        SogoServiceChangeType = 261 '総合事業サービス変更状況
        SogoRateGakuType = 262 '総合事業サービス単価額

        KaigoSyokuinTokutei = 352 '介護職員等特定処遇改善加算種別

        KaigoSyokuinBaseup = 372 '介護職員等ベースアップ等支援加算種別

    End Enum

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' サービスマスタCSVファイルを読込み介護サービスマスタTO[]を返却する
    ''' </summary>
    ''' <param name="filePath">(I)ファイルパス</param>
    ''' <returns>介護サービスマスタTO[]</returns>
    ''' <exception>ファイルが存在しない場合スローする。
    ''' </exception>
    ''' <remarks>
    ''' 引数の指定したCSVファイルがサービスマスタの場合、
    ''' 当該ファイルをメモリに読込み、
    ''' 介護サービスマスタTO[]を作成して返却する
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Overloads Function Load(ByVal filePath As String) _
    As IList Implements IServiceMasterFileLoader.Load

        ' Declared outside Try so the Finally block can close it when LoadFile or a later record
        ' throws.
        Dim reader As System.IO.StreamReader = Nothing

        Try

            ' LoadFile comes from CSVFileLoader and returns an open reader, which this method must
            ' close.
            reader = LoadFile(filePath)

            '読込レコード数は未定、ただし多いと思われるため初期サイズを33000としておく
            Dim list As ArrayList = New ArrayList(33000)
            ' One-based number of the line being processed, reported in the LOD002 message. It
            ' advances only after a record is built.
            Dim recordCount As Integer = 1
            Dim tokens As String()

            ' Peek returns -1 at end of stream, so an empty file skips the loop and yields an
            ' empty list.
            Do While reader.Peek >= 0

                ' Splits on every comma, so a blank line becomes a single empty token and fails
                ' the length check below.
                tokens = reader.ReadLine.Split(",".ToCharArray())

                ' Example: a line with 200 fields gives 200 < 373, so the error is logged with the
                ' tokens and thrown. That ends the whole load, and the records already built are
                ' discarded.
                If tokens.Length < ValidTokenCount Then
                    Dim exception As New InvalidCsvDataException( _
                                ErrorMessageResource.GetInstance.GetMessage( _
                                    "LOD002", _
                                    filePath, _
                                    recordCount, _
                                    ValidTokenCount, _
                                    tokens.Length), _
                                            tokens)

                    LogUtil.WriteLog(exception, tokens)

                    Throw exception
                End If

                ' Name without its directory. AssembleenterpriseService sets the creation
                ' year-month to "20" plus the six characters after the two-letter prefix, so
                ' "SM999999.csv" gives "20999999". A name shorter than eight characters makes
                ' Substring throw ArgumentOutOfRangeException.
                Dim fileName As String = System.IO.Path.GetFileName(filePath)

                Dim sysYMD As String = Util.DateUtil.ToDominicalDate(Date.Now)

                ' Assembly failures propagate out of Load after Finally closes the reader, for
                ' example a non-numeric unit count that makes Integer.Parse throw FormatException.
                list.Add(AssembleenterpriseService(tokens, fileName, sysYMD))

                recordCount += 1

            Loop

            ' Releases the unused part of the 33000-slot starting capacity once the real record
            ' count is known.
            list.TrimToSize()

            Return list

        Finally

            ' The reader is still Nothing if LoadFile itself threw, and this check keeps a
            ' NullReferenceException from replacing that original exception.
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
    Public Overrides Sub CheckMasterFile(ByVal filePath As String)

        'サービスマスタファイル名はSMで始まる
        Dim fileName As String = System.IO.Path.GetFileName(filePath)

        ' Only the prefix is tested, and the test is case-sensitive, so a name such as "sm..." is
        ' rejected with message LOD007.
        If Not fileName.StartsWith("SM") Then

            Dim exception As New InvalidFileException( _
                        ErrorMessageResource.GetInstance.GetMessage( _
                            "LOD007", _
                                New String() {filePath}))

            ' Logged before throwing, so the rejected path is recorded even if a caller catches
            ' the exception.
            LogUtil.WriteLog(exception, "ファイルパス:" & filePath)

            Throw exception

        End If

    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 企業サービスマスタTOを組み立てる
    ''' </summary>
    ''' -----------------------------------------------------------------------------

    Private Function AssembleenterpriseService(ByVal tokens() As String, ByVal fileName As String, ByVal sysYMD As String) _
    As Business.Master.TO.EnterpriseService

        ' Load guarantees the record has at least 373 fields, so every fixed index below is in
        ' range. Blank text columns are copied as empty strings unless a rule below maps them.
        Dim enterpriseService As New Business.Master.TO.EnterpriseService

        ' Every record from this loader gets this fixed insurer number instead of a value read
        ' from the file.
        enterpriseService.SetInsuranceNo("000000")

        enterpriseService.SetServiceKindCode(tokens(CSVIndex.ServiceKindCode))

        enterpriseService.SetServiceItemCode(tokens(CSVIndex.ServiceItemCode))

        enterpriseService.SetStartDate(tokens(CSVIndex.StartDate))

        enterpriseService.SetEndDate(tokens(CSVIndex.EndDate))

        enterpriseService.SetServiceName(tokens(CSVIndex.ServiceName))

        ' A blank unit count becomes 0. Any other text must parse as an Integer, or Integer.Parse
        ' throws.
        If tokens(CSVIndex.Unitage).Equals(String.Empty) Then
            enterpriseService.SetUnitage(0)
        Else
            enterpriseService.SetUnitage(Integer.Parse(tokens(CSVIndex.Unitage)))
        End If

        enterpriseService.SetCalcUnit(tokens(CSVIndex.CalcUnit))

        If tokens(CSVIndex.LimitCount).Equals(String.Empty) Then
            enterpriseService.SetLimitCount(0)
        Else
            ' CInt converts the string through Double and rounds to even, so "2.5" gives 2 where
            ' Integer.Parse would throw.
            enterpriseService.SetLimitCount(CInt(tokens(CSVIndex.LimitCount)))
        End If

        ' The period code is copied as text, including when it is blank.
        enterpriseService.SetCalcPriod(tokens(CSVIndex.CalcPriod))

        ' The supply limit type below is written into this configuration object obtained from the
        ' service.
        Dim controlCfg As ServiceControlConfiguration = enterpriseService.GetControlConfiguration()


        ' A blank or "0" count gives type "0". Any other value, such as "1" or "3", gives "1".
        If convertNullTo0(tokens(CSVIndex.PaymentLimit)).Equals("0") Then

            controlCfg.SetSupplyLimitType("0")
        Else
            controlCfg.SetSupplyLimitType("1")

        End If


        ' The benefit rate is set only for these five kind codes. For any other code this method
        ' does not call the setter.
        Select Case tokens(CSVIndex.ServiceKindCode)
            Case "AF"
                enterpriseService.SetBenefitRate(CShort("100"))
            Case "A1", "A2", "A5", "A6"
                enterpriseService.SetBenefitRate(CShort("90"))
        End Select

        ' 事業対象
        enterpriseService.SetJigyoTaisyo(convertNullTo0(tokens(CSVIndex.NijiYobouJigyouTaisyousya)))
        ' 要支援１受給者
        enterpriseService.SetNeedOfSupport1(convertNullTo0(tokens(CSVIndex.Youshien1Jyukyuusya)))
        ' 要支援２受給者
        enterpriseService.SetNeedOfSupport2(convertNullTo0(tokens(CSVIndex.Youshien2Jyukyuusya)))

        '作成年月セット
        ' (I)ファイル名が以下のフォーマットであることが前提
        '     XX999999 (XX：所属自治体，999999：作成年月)
        enterpriseService.SetCreateYMD("20" & fileName.Substring(2, 6))

        '国保連、健保連区分
        enterpriseService.SetKkhitkKbn("1")

        '単位数適用タイプ（区分支給限度基準額対象タイプ）
        enterpriseService.SetUnitageType(tokens(CSVIndex.UnitageType))

        '   追加　for 総数表(2010/8/3)
        Dim searchCfg As ServiceSearchConfiguration = enterpriseService.GetSearchConfiguration()
        ' A blank special-area column is stored as "0", and any other text is copied unchanged.
        searchCfg.SetSpecialAreaAdder(convertNullTo0(tokens(CSVIndex.SpecialArea)))
        '   備考対象者
        enterpriseService.SetRemarksCondition("99")
        '   ServiceKbn
        If tokens(CSVIndex.ServiceType).Equals("1") OrElse _
            tokens(CSVIndex.ServiceType).Equals("2") OrElse _
            tokens(CSVIndex.ServiceType).Equals("3") OrElse _
            tokens(CSVIndex.ServiceType).Equals("4") OrElse _
            tokens(CSVIndex.ServiceType).Equals("5") OrElse _
            tokens(CSVIndex.ServiceType).Equals("6") Then
            ' Only service types "1" through "6" are kept. Anything else, including blank, becomes
            ' an empty string.
            enterpriseService.SetServiceKbn(tokens(CSVIndex.ServiceType))
        Else
            enterpriseService.SetServiceKbn("")
        End If
        '   小規模事業対象区域区分
        If tokens(CSVIndex.SmallOfficeZoneType).Equals("2") Then
            ' Anything other than "2" is normalised to "0". The scope and service-zone columns
            ' below follow the same rule.
            searchCfg.SetOfficedivision("2")
        Else
            searchCfg.SetOfficedivision("0")
        End If
        '   小規模事業対象範囲区分
        If tokens(CSVIndex.SmallOfficeScopeType).Equals("2") Then
            searchCfg.SetScaledivision("2")
        Else
            searchCfg.SetScaledivision("0")
        End If
        '   サービス提供地域区分
        If tokens(CSVIndex.ServiceZoneType).Equals("2") Then
            searchCfg.SetAreadivision("2")
        Else
            searchCfg.SetAreadivision("0")
        End If

        ' The disability category is kept only for "2"–"9", "A"–"H", "J"–"N", "P" and "R"–"T". The
        ' values "1", "I", "O" and "Q", lowercase letters and blank all become an empty string.
        If tokens(CSVIndex.Syoguksn).Equals("2") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("3") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("4") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("5") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("6") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("7") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("8") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("9") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("A") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("B") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("C") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("D") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("E") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("F") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("G") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("H") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("J") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("K") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("L") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("M") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("N") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("P") OrElse _
           tokens(CSVIndex.Syoguksn).Equals("R") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("S") OrElse _
            tokens(CSVIndex.Syoguksn).Equals("T") Then
            searchCfg.SetSyoguksn(tokens(CSVIndex.Syoguksn))
        Else
            searchCfg.SetSyoguksn("")
        End If

        '障害時用単位数
        If tokens(CSVIndex.UnitageSyoguksn).Equals(String.Empty) Then
            ' Same rule as the unit count: blank gives 0, and other text must parse as an Integer.
            enterpriseService.SetUnitageSyoguksn(0)
        Else
            enterpriseService.SetUnitageSyoguksn(Integer.Parse(tokens(CSVIndex.UnitageSyoguksn)))
        End If

        '総合事業従前サービス類型
        If tokens(CSVIndex.SogoServiceCategoryType).Equals("1") OrElse _
            tokens(CSVIndex.SogoServiceCategoryType).Equals("2") Then
            ' In this column and the next three code columns, listed values are copied and any
            ' other value becomes an empty string. Here only "1" or "2" qualify.
            enterpriseService.SetSogoServiceCategoryType(tokens(CSVIndex.SogoServiceCategoryType))
        Else
            enterpriseService.SetSogoServiceCategoryType("")
        End If
        '総合事業サービス変更状況 未実施減算
        If tokens(CSVIndex.SogoServiceChangeType).Equals("1") OrElse _
           tokens(CSVIndex.SogoServiceChangeType).Equals("2") OrElse _
            tokens(CSVIndex.SogoServiceChangeType).Equals("3") Then
            ' Here the change status keeps "1", "2" or "3".
            enterpriseService.SetSogoServiceChangeType(tokens(CSVIndex.SogoServiceChangeType))
        Else
            enterpriseService.SetSogoServiceChangeType("")
        End If
        '総合事業サービス単価額
        If tokens(CSVIndex.SogoRateGakuType).Equals("1") OrElse _
           tokens(CSVIndex.SogoRateGakuType).Equals("2") Then
            enterpriseService.SetSogoRateGakuType(tokens(CSVIndex.SogoRateGakuType))
        Else
            enterpriseService.SetSogoRateGakuType("")
        End If
        '介護職員等特定処遇改善加算
        If tokens(CSVIndex.KaigoSyokuinTokutei).Equals("2") OrElse _
            tokens(CSVIndex.KaigoSyokuinTokutei).Equals("3") Then
            ' Only "2" and "3" are kept for the specific treatment improvement code.
            searchCfg.SetTokuteiSyoguksn(tokens(CSVIndex.KaigoSyokuinTokutei))
        Else
            searchCfg.SetTokuteiSyoguksn("")
        End If

        '介護看護体制強化加算
        If tokens(CSVIndex.ServiceCondition).Equals("42") Then
            ' The flag is "2" only when the community-based service kind column is exactly "42",
            ' and "0" otherwise.
            searchCfg.SetKaigoKansenTokurei("2")
        Else
            searchCfg.SetKaigoKansenTokurei("0")
        End If

        '小規模多機能型体制強化加算
        If tokens(CSVIndex.UnitageType).Equals("03") OrElse _
            tokens(CSVIndex.UnitageType).Equals("07") Then
            ' Both conditions must hold: unit type "03" or "07", and service kind "32". For
            ' example, type "03" with kind "42" gives "0".
            If tokens(CSVIndex.ServiceCondition).Equals("32") Then
                searchCfg.SetSmbldgsn("2")
            Else
                searchCfg.SetSmbldgsn("0")
            End If
        Else
            searchCfg.SetSmbldgsn("0")
        End If
        '利用定員超えの種類
        If tokens(CSVIndex.ServiceCondition).Equals("47") Then
            ' Kinds "47" and "48" pass through, and every other kind gives an empty string.
            searchCfg.SetRiyouTeiinType("47")
        ElseIf tokens(CSVIndex.ServiceCondition).Equals("48") Then
            searchCfg.SetRiyouTeiinType("48")
        Else
            searchCfg.SetRiyouTeiinType("")
        End If

        'ベースアップ等支援加算
        If tokens(CSVIndex.KaigoSyokuinBaseup).Equals("2") Then
            ' Only "2" is kept, so "1" or blank both become an empty string.
            searchCfg.SetBaseupSienKsn(tokens(CSVIndex.KaigoSyokuinBaseup))
        Else
            searchCfg.SetBaseupSienKsn("")
        End If
        ''単位数Summary表のため
        enterpriseService.SetTrkmYmd(sysYMD)
        ' The combination type is copied raw, with no blank-to-zero conversion.
        enterpriseService.SetGouseiKbn(tokens(CSVIndex.CombType))

        '追加　終わり
        Return enterpriseService

    End Function

    ''' <summary>
    ''' Maps Nothing or an empty string to "0" and returns any other string as it is, including
    ''' whitespace such as " ".
    ''' </summary>
    Private Function convertNullTo0(ByVal str As String) As String
        If str Is Nothing OrElse str.Equals(String.Empty) Then
            Return "0"
        Else
            Return str
        End If
    End Function

    Public Function GetImportHokenNo(ByVal filePath As String) As System.Collections.IList Implements IServiceMasterFileLoader.GetImportHokenNo
        ' Not Using.
        Return Nothing
    End Function
    Public Sub ChangeShikyuFlag() Implements IServiceMasterFileLoader.ChangeShikyuFlag
        ' Not Using.
    End Sub

    Public Function getErrorArray() As String() Implements IServiceMasterFileLoader.getErrorArray
        ' Not Using.
        Return Nothing
    End Function

End Class
End Namespace
