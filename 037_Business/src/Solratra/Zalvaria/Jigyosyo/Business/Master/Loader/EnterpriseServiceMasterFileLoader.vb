' Reads a comma-separated service master file and builds one EnterpriseService object per line,
' returning them as a list in file order. Load opens the file through the inherited LoadFile,
' splits each line on commas, and stops with InvalidCsvDataException at the first line with too
' few fields. Each accepted token array goes to AssembleenterpriseService, along with the bare
' file name and today's date from DateUtil. That method reads columns through the CSVIndex enum,
' fills defaults for empty fields and narrows code fields to their accepted values.
' CheckMasterFile is a separate file-name check, and outside code reaches the class only through
' its single shared instance.
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader

	''' <summary>
	''' 介護サービスマスター読込クラスです。
	''' </summary>
	''' <remarks>  </remarks>
	Public Class EnterpriseServiceMasterFileLoader
        Inherits CSVFileLoader
        Implements IServiceMasterFileLoader

        ''' <summary>
        ''' Minimum number of fields a line must have. The highest column read is
        ''' CSVIndex.SogoRateGakuType at index 262, so 263 fields keep every indexed read inside the
        ''' array; extra trailing fields are ignored.
        ''' </summary>
        Private Const ValidTokenCount As Integer = 263

        ''' <summary>
        ''' Private, so the only instance is the shared one created below and returned by
        ''' GetInstance.
        ''' </summary>
        Private Sub New()
        End Sub

        Private Shared singleton As EnterpriseServiceMasterFileLoader = New EnterpriseServiceMasterFileLoader()

        ''' <summary>
        ''' EnterpriseServiceMasterFileLoaderオブジェクトを取得します。
        ''' </summary>
        ''' <returns>EnterpriseServiceMasterFileLoaderオブジェクト</returns>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As EnterpriseServiceMasterFileLoader
            Return singleton
        End Function

		''' <summary>
		''' 介護サービスマスター読込処理です
		''' </summary>
		''' <param name="filePath"></param>
		''' <remarks></remarks>
        Public Function Load(ByVal filePath As String) As System.Collections.IList Implements IServiceMasterFileLoader.Load
            ' Any failure propagates out and ends the whole load, so the caller gets either the
            ' complete list or an exception, never a partial list. Failures include a short line,
            ' non-numeric text in a parsed column, or a file name too short for the create-date
            ' slice.
            Dim sr As StreamReader = Nothing

            Try
                sr = LoadFile(filePath)
                Dim lines As Integer = 1
                ' The initial capacity reserves room for a large file up front; TrimToSize after
                ' the loop gives back the unused part.
                Dim enterpriseServiceList As ArrayList = New ArrayList(33000)

                ' Peek returns -1 at end of stream, so the loop runs once per remaining line.
                While sr.Peek() >= 0
                    Dim currentLine As String = sr.ReadLine()
                    Dim tokens() As String = currentLine.Split(",".ToCharArray())
                    ' An empty line splits into one empty token and fails here too. lines is the
                    ' 1-based number of the current line, so the LOD002 message names the path,
                    ' that line, the expected count and the actual count; the exception is logged
                    ' with the tokens before it is thrown.
                    If tokens.Length < EnterpriseServiceMasterFileLoader.ValidTokenCount Then
                        Dim e As InvalidCsvDataException = New InvalidCsvDataException(ErrorMessageResource.GetInstance().GetMessage("LOD002", filePath, lines, EnterpriseServiceMasterFileLoader.ValidTokenCount, tokens.Length), tokens)
                        LogUtil.WriteLog(e, tokens)
                        Throw e
                    End If

                    ' The file name supplies each row's create date and sysYMD becomes its
                    ' registration date.
                    Dim fileName As String = System.IO.Path.GetFileName(filePath)
                    Dim sysYMD As String = DateUtil.ToDominicalDate(System.DateTime.Now)

                    enterpriseServiceList.Add(AssembleenterpriseService(tokens, fileName, sysYMD))
                    lines += 1
                End While

                enterpriseServiceList.TrimToSize()
                Return enterpriseServiceList
            Finally
                ' Runs on success and on any exception, so the reader from LoadFile is closed in
                ' both cases.
                If Not sr Is Nothing Then
                    sr.Close()
                End If
            End Try
        End Function

		''' <summary>
		''' マスター確認処理です。
		''' </summary>
		''' <param name="filePath"></param>
		''' <remarks></remarks>
        Public Overrides Sub CheckMasterFile(ByVal filePath As String)
            ' Only the file name part of the path is tested, case-sensitively: "SM0401.csv"
            ' passes, while "sm0401.csv" or "TM0401.csv" fails. A failure is logged with the path
            ' and raised as InvalidFileException with message LOD007.
            Dim fileName As String = System.IO.Path.GetFileName(filePath)
            If Not fileName.StartsWith("SM") Then
                Dim ex As InvalidFileException = New InvalidFileException( _
                ErrorMessageResource.GetInstance().GetMessage("LOD007", filePath))
                LogUtil.WriteLog(ex, "ファイルパス:" & filePath)
                Throw ex
            End If
        End Sub

        ''' <summary>
        ''' 介護サービスマスターオブジェクト組立処理です。
        ''' </summary>
        ''' <param name="tokens"></param>
        ''' <param name="fileName"></param>
        ''' <param name="sysYMD"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleenterpriseService(ByVal tokens() As String, ByVal fileName As String, _
        ByVal sysYMD As String) As EnterpriseService
            ' Numeric fields treat empty as 0, code fields are kept only when they match an
            ' accepted value, and several fields get fixed values regardless of the row. The
            ' create date is "20" plus the six characters after the two-character prefix. For
            ' example, "SM210401.csv" gives "20210401", and a name shorter than eight characters
            ' makes Substring throw.
            Dim enterpriseService As EnterpriseService = New EnterpriseService
            Dim control As ServiceControlConfiguration
            Dim search As ServiceSearchConfiguration

            ' Every row gets this same fixed insurance number instead of one taken from the file.
            enterpriseService.SetInsuranceNo("000000")

            ' 基本情報
            enterpriseService.SetServiceKindCode(tokens(CSVIndex.ServiceKindCode))
            enterpriseService.SetServiceItemCode(tokens(CSVIndex.ServiceItemCode))
            enterpriseService.SetStartDate(tokens(CSVIndex.StartDate))
            enterpriseService.SetEndDate(tokens(CSVIndex.EndDate))
            enterpriseService.SetServiceName(tokens(CSVIndex.ServiceName))
            ' Empty means 0; anything else must be a plain integer, or Integer.Parse throws
            ' FormatException and the load ends.
            If tokens(CSVIndex.Unitage).Equals(String.Empty) Then
                enterpriseService.SetUnitage(0)
            Else
                enterpriseService.SetUnitage(Integer.Parse(tokens(CSVIndex.Unitage)))
            End If

            enterpriseService.SetCalcUnit(tokens(CSVIndex.CalcUnit))
            If tokens(CSVIndex.LimitCount).Equals(String.Empty) Then
                enterpriseService.SetLimitCount(0)
            Else
                ' CInt, unlike Integer.Parse, also converts text such as "3.0"; non-numeric text
                ' throws InvalidCastException.
                enterpriseService.SetLimitCount(CInt(tokens(CSVIndex.LimitCount)))
            End If

            enterpriseService.SetCalcPriod(tokens(CSVIndex.CalcPriod))

            '支給限度額管理
            control = enterpriseService.GetControlConfiguration
            ' Collapses the payment-limit column to a flag: empty or "0" gives "0", and any other
            ' text, for example "3", gives "1".
            If convertNullTo0(tokens(CSVIndex.PaymentLimit)).Equals("0") Then
                control.SetSupplyLimitType("0")
            Else
                'この項目は、取り込まれた時にのみセット(手動更新できない仕様：2010/01/18)
                control.SetSupplyLimitType("1")
            End If

            '給付率
            Select Case tokens(CSVIndex.ServiceKindCode)
                ' Only the five listed kind codes get a benefit rate here. For any other kind code
                ' SetBenefitRate is not called, and the object keeps the value it was created
                ' with.
                Case "AF"
                    'AFは常に100
                    enterpriseService.SetBenefitRate("100")
                Case "A1", "A2", "A5", "A6"
                    'A1,A2,A5,A6は常に90
                    enterpriseService.SetBenefitRate("90")
            End Select

            '事業対象者
            enterpriseService.SetJigyoTaisyo(convertNullTo0(tokens(CSVIndex.NijiYobouJigyouTaisyousya)))

            '要支援
            enterpriseService.SetNeedOfSupport1(convertNullTo0(tokens(CSVIndex.Youshien1Jyukyuusya)))
            enterpriseService.SetNeedOfSupport2(convertNullTo0(tokens(CSVIndex.Youshien2Jyukyuusya)))

            '作成年月日
            enterpriseService.SetCreateYMD("20" + fileName.Substring(2, 6))
            '国民健康保険特別区区分
            'D4:22再改正
            enterpriseService.SetKkhitkKbn("1")
            '単位数設定がない場合に表示する単位数選択欄区分
            enterpriseService.SetUnitageType(tokens(CSVIndex.UnitageType))

            '=======検索条件======

            search = enterpriseService.GetSearchConfiguration()

            '上乗せサービス対象(特例地域上乗せ)
            search.SetSpecialAreaAdder(convertNullTo0(tokens(CSVIndex.SpecialArea)))

            '備考条件(施設等の種類)
            '2010/03/19 サービス提供後の減算返還対応条件を更新対応
            enterpriseService.SetRemarksCondition("99")

            'サービス区分
            If tokens(CSVIndex.ServiceType).Equals("1") OrElse tokens(CSVIndex.ServiceType).Equals("2") OrElse tokens(CSVIndex.ServiceType).Equals("3") OrElse tokens(CSVIndex.ServiceType).Equals("4") OrElse tokens(CSVIndex.ServiceType).Equals("5") Then
                ' Only "1" to "5" are kept; any other value, including empty, is stored as "".
                enterpriseService.SetServiceKbn(tokens(CSVIndex.ServiceType))
            Else
                enterpriseService.SetServiceKbn("")
            End If

            '事業所規模区分
            If tokens(CSVIndex.SmallOfficeZoneType).Equals("2") Then
                ' Only "2" is carried over; "1", empty or anything else becomes "0". The scale and
                ' area columns below follow the same rule.
                search.SetOfficedivision("2")
            Else
                search.SetOfficedivision("0")
            End If
            If tokens(CSVIndex.SmallOfficeScopeType).Equals("2") Then
                search.SetScaledivision("2")
            Else
                search.SetScaledivision("0")
            End If

            '地域区分
            If tokens(CSVIndex.ServiceZoneType).Equals("2") Then
                search.SetAreadivision("2")
            Else
                search.SetAreadivision("0")
            End If
            '消貸加算区分
            If tokens(CSVIndex.Syoguksn).Equals("2") OrElse tokens(CSVIndex.Syoguksn).Equals("3") OrElse tokens(CSVIndex.Syoguksn).Equals("4") OrElse tokens(CSVIndex.Syoguksn).Equals("5") Then
                ' Accepted values are "2" to "5", so a row with "1" ends up with "" just like an
                ' empty column.
                search.SetSyoguksn(tokens(CSVIndex.Syoguksn))
            Else
                search.SetSyoguksn("")
            End If

            ' 単位数（消貸）
            If tokens(CSVIndex.UnitageSyoguksn).Equals(String.Empty) Then
                ' Same empty-to-0 rule and Integer.Parse failure as the unit count above.
                enterpriseService.SetUnitageSyoguksn(0)
            Else
                enterpriseService.SetUnitageSyoguksn(Integer.Parse(tokens(CSVIndex.UnitageSyoguksn)))
            End If

            '総合事業のサービス事業(訪問型サービス、通所型サービス)種別
            If tokens(CSVIndex.SogoServiceCategoryType).Equals("1") OrElse tokens(CSVIndex.SogoServiceCategoryType).Equals("2") Then
                ' Category, change type and rate type each keep only their listed codes ("1"/"2",
                ' "1" to "3", "1"/"2") and store "" for anything else.
                enterpriseService.SetSogoServiceCategoryType(tokens(CSVIndex.SogoServiceCategoryType))
            Else
                enterpriseService.SetSogoServiceCategoryType("")
            End If
            'バリエーションA～D対応 ADD START
            '総合事業のサービス変更別に応じた適用単位種別
            If tokens(CSVIndex.SogoServiceChangeType).Equals("1") OrElse _
               tokens(CSVIndex.SogoServiceChangeType).Equals("2") OrElse _
               tokens(CSVIndex.SogoServiceChangeType).Equals("3") Then
                enterpriseService.SetSogoServiceChangeType(tokens(CSVIndex.SogoServiceChangeType))
            Else
                enterpriseService.SetSogoServiceChangeType("")
            End If
            'バリエーションA～D対応 ADD END

            '総合事業のサービス報酬（単価）種別（事業者単位・利用者単位）
            If tokens(CSVIndex.SogoRateGakuType).Equals("1") OrElse tokens(CSVIndex.SogoRateGakuType).Equals("2") Then
                enterpriseService.SetSogoRateGakuType(tokens(CSVIndex.SogoRateGakuType))
            Else
                enterpriseService.SetSogoRateGakuType("")
            End If

            ' 登録年月日
            enterpriseService.SetTrkmYmd(sysYMD)

            Return enterpriseService
        End Function

        ''' <summary>
        ''' 文字列をNULLから"0"に変換します
        ''' </summary>
        ''' <param name="str">NULLの可能性がある文字列</param>
        ''' <returns>変換された文字列</returns>
        ''' <remarks></remarks>
        Private Function convertNullTo0(ByVal str As String) As String
            ' Nothing and "" both become "0", and any other input is returned unchanged, so a
            ' single space is not converted.
            If str Is Nothing Then
                Return "0"
            ElseIf str.Equals(String.Empty) Then
                Return "0"
            Else
                Return str
            End If
        End Function

		''' <summary>
		''' 仮読み処理です
		''' </summary>
		''' <param name="filePath"></param>
		''' <remarks></remarks>
		Public Function GetImportHokenNo(ByVal filePath As String) As System.Collections.IList Implements IServiceMasterFileLoader.GetImportHokenNo
            Return Nothing
		End Function

		''' <summary>
		''' 支給フラグ変更処理です
		''' </summary>
		''' <remarks></remarks>
        Public Sub ChangeShikyuFlag() Implements IServiceMasterFileLoader.ChangeShikyuFlag
            '使用しない
        End Sub

        ''' <summary>
        ''' Zero-based column positions in a split line. Support1/Support2 and
        ''' Youshien1Jyukyuusya/Youshien2Jyukyuusya share columns 145 and 146, which an enum
        ''' permits. Any index raised above 262 also needs ValidTokenCount raised.
        ''' </summary>
        Private Enum CSVIndex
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

            Youshien1Jyukyuusya = 145

            Youshien2Jyukyuusya = 146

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

            OfficeGrade = 162

            MedicalLinkSystem = 163

            SmallHomeSystem = 164

            ServiceType = 176

            ServiceOfferContent = 32

            SmallOfficeZoneType = 206

            SmallOfficeScopeType = 207

            ServiceZoneType = 221

            Syoguksn = 253

            UnitageSyoguksn = 256

            NijiYobouJigyouTaisyousya = 259

            SogoServiceCategoryType = 260

            SogoServiceChangeType = 261

            SogoRateGakuType = 262
        End Enum
    End Class
End Namespace
