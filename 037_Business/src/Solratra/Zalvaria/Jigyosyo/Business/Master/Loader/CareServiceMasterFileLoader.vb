' Reads a care-service master CSV into a list of CareService objects. Load opens the file through
' the base-class checks plus the KM name rule in CheckMasterFile. It splits each line on commas,
' rejects lines that are too short, skips lines whose first field is 50, and passes every other
' line to AssembleCareService. AssembleCareService maps fixed CSVIndex columns onto the service,
' its control configuration, its search configuration and its calculation constraint, turning
' blanks into "0" through convertNullTo0. Load keeps only local state, and the one shared instance
' comes from GetInstance.
Option Explicit On
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
    Public Class CareServiceMasterFileLoader
        Inherits CSVFileLoader
        Implements ICareServiceMasterFileLoader

        ''' <summary>
        ''' UnitageSyoguksn (256) is the largest CSVIndex value, so requiring 257 tokens keeps every
        ''' lookup in AssembleCareService inside the array. A new column above 256 must become the
        ''' basis of this constant instead.
        ''' </summary>
        Private Const ValidTokenCount As Integer = CInt(CSVIndex.UnitageSyoguksn) + 1

        ''' <summary>
        ''' These are zero-based positions in a split line. They are not listed in ascending order:
        ''' Support1 and Support2 sit at 145 and 146, while Care1 to Care5 are 24 to 28. Columns
        ''' missing from the list, such as 2, are never read.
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
            '2013/03/12 インデックス不正修正（CSVと異なっていた） START
            KindNumCalcType = 59
            '2013/03/12 インデックス不正修正 END
            Remarks = 80
            PaymentLimit = 81
            CalcPriod = 82
            LimitCount = 83
            SpecialArea = 84
            ExerciseSystem = 87
            Rehabilitation = 91
            NightWork = 95
            AcknowledgWing = 99
            '2013/03/12 追加 START
            ServiceCondition = 140
            AcceptUserCount = 141
            SpecialOfficeType = 142
            OutServiceKindCode = 143
            BigOfficeCalcType = 144

            '2013/03/12 追加 END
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
        End Enum

        ''' <summary>
        ''' Created once when the type is initialised, and it is the only instance because the
        ''' constructor is private.
        ''' </summary>
        Private Shared singleton As New CareServiceMasterFileLoader

        Public Shared Function GetInstance() As CareServiceMasterFileLoader
            Return singleton
        End Function

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Returns an ArrayList of CareService. lineCount is one-based and exists only to report
        ''' the failing physical line in the LOD002 message.
        ''' </summary>
        Public Function Load(ByVal filePath As String) As System.Collections.IList Implements ICareServiceMasterFileLoader.Load
            Dim reader As System.IO.StreamReader = Nothing

            Try
                reader = LoadFile(filePath)
                ' The list is pre-sized to avoid repeated growth on large masters, and TrimToSize
                ' below releases the spare capacity.
                Dim careServices As New ArrayList(33000)
                Dim lineCount As Integer = 1

                Dim line As String
                Dim tokens As String()
                While reader.Peek() >= 0
                    line = reader.ReadLine()
                    ' Every comma ends a field, so a line's token positions must line up exactly
                    ' with CSVIndex.
                    tokens = line.Split(",".ToCharArray)

                    ' トークン数チェック
                    If tokens.Length < ValidTokenCount Then
                        ' Only a minimum count is enforced, so lines with more than 257 fields
                        ' pass. The exception is logged and thrown, which aborts the whole load
                        ' without returning a partial list. The Finally block still closes the
                        ' reader.
                        Dim csvException As New InvalidCsvDataException( _
                         ErrorMessageResource.GetInstance().GetMessage("LOD002", _
                         filePath, lineCount, ValidTokenCount, tokens.Length) _
                         , tokens)
                        LogUtil.WriteLog(csvException, tokens)
                        Throw csvException
                    End If

                    ' The comparison is exact, so only a first field of precisely "50" is skipped;
                    ' "050" or " 50" would be assembled like any other row.
                    If (Not (tokens(0).Equals("50"))) Then
                        careServices.Add(AssembleCareService(tokens))
                    End If

                    ' The count also advances for skipped rows, so the number in error messages
                    ' matches the physical line in the file.
                    lineCount += 1
                End While
                careServices.TrimToSize()
                Return careServices
            Finally
                ' reader is still Nothing if LoadFile threw, which is why it is checked before
                ' Close.
                If reader IsNot Nothing Then reader.Close()
            End Try

        End Function

        ''' <summary>
        ''' Only the file name is tested, not the directory. StartsWith is case-sensitive here, so a
        ''' name beginning with "km" is rejected.
        ''' </summary>
        Public Overrides Sub CheckMasterFile(ByVal filePath As String)
            If (Not System.IO.Path.GetFileName(filePath).StartsWith("KM")) Then
                Dim exception2 As New InvalidFileException(ErrorMessageResource.GetInstance().GetMessage("LOD001", filePath))
                LogUtil.WriteLog(exception2, "ファイルパス:" + filePath)
                Throw exception2
            End If
        End Sub

        ''' <summary>
        ''' A blank numeric field becomes 0. A non-numeric one makes Integer.Parse, CInt or
        ''' Short.Parse throw, and that exception leaves Load with no list returned.
        ''' </summary>
        Private Function AssembleCareService(ByVal tokens As String()) As CareService

            Dim careServiceItem As New CareService()

            ' The same mapping is repeated at the end of this method with a DayService fallback,
            ' and that later assignment is the value the returned item keeps.
            Select Case tokens(CSVIndex.ServiceType)
                Case "1" ' デイサービス
                    careServiceItem.SetServiceType(ServiceType.DayService)

                Case "2" ' デイケア
                    careServiceItem.SetServiceType(ServiceType.DayCare)

                Case "3" ' ショートステイ
                    careServiceItem.SetServiceType(ServiceType.ShortStay)

            End Select

            careServiceItem.SetServiceKindCode(tokens(CSVIndex.ServiceKindCode))

            careServiceItem.SetServiceItemCode(tokens(CSVIndex.ServiceItemCode))

            careServiceItem.SetStartDate(tokens(CSVIndex.StartDate))


            careServiceItem.SetEndDate(tokens(CSVIndex.EndDate))


            careServiceItem.SetServiceName(tokens(CSVIndex.ServiceName))

            ' 単位数
            If tokens(CSVIndex.Unitage).Equals(String.Empty) Then
                careServiceItem.SetUnitage(0)
            Else
                ' A value such as "1234" becomes 1234, and a value with stray spaces or letters
                ' throws.
                careServiceItem.SetUnitage(Integer.Parse(tokens(CSVIndex.Unitage)))
            End If

            ' 単位数種類区分
            careServiceItem.SetUnitageType(tokens(CSVIndex.UnitageType))

            careServiceItem.SetCalcUnit(tokens(CSVIndex.CalcUnit))

            careServiceItem.SetCombType(tokens(CSVIndex.CombType))

            '2012/02/09 介護度 NULL対応 START
            '2012/02/09 介護度 null項目を「0」に統一する START
            If (tokens(CSVIndex.NonSupport).Equals(String.Empty) AndAlso _
            tokens(CSVIndex.ProgressSupport).Equals(String.Empty) AndAlso _
            tokens(CSVIndex.Support1).Equals(String.Empty) AndAlso _
            tokens(CSVIndex.Support2).Equals(String.Empty) AndAlso _
            tokens(CSVIndex.Care1).Equals(String.Empty) AndAlso _
            tokens(CSVIndex.Care2).Equals(String.Empty) AndAlso _
            tokens(CSVIndex.Care3).Equals(String.Empty) AndAlso _
            tokens(CSVIndex.Care4).Equals(String.Empty) AndAlso _
            tokens(CSVIndex.Care5).Equals(String.Empty)) Then

                ' When all nine care-level columns are blank, every level is set to "1". For
                ' example, a row with all nine empty gets "1" nine times.
                careServiceItem.SetNonSupport("1")


                careServiceItem.SetProgressSupport("1")

                careServiceItem.SetNeedOfSupport1("1")

                careServiceItem.SetNeedOfSupport2("1")

                careServiceItem.SetNeedOfCare1("1")

                careServiceItem.SetNeedOfCare2("1")

                careServiceItem.SetNeedOfCare3("1")

                careServiceItem.SetNeedOfCare4("1")

                careServiceItem.SetNeedOfCare5("1")

            Else
                ' When at least one level is filled, blanks become "0" and filled values pass
                ' through unchanged. For example, Care3="1" with the rest blank gives Care3 "1"
                ' and the other eight "0".
                careServiceItem.SetNonSupport(convertNullTo0(tokens(CSVIndex.NonSupport)))


                careServiceItem.SetProgressSupport(convertNullTo0(tokens(CSVIndex.ProgressSupport)))

                careServiceItem.SetNeedOfSupport1(convertNullTo0(tokens(CSVIndex.Support1)))

                careServiceItem.SetNeedOfSupport2(convertNullTo0(tokens(CSVIndex.Support2)))

                careServiceItem.SetNeedOfCare1(convertNullTo0(tokens(CSVIndex.Care1)))

                careServiceItem.SetNeedOfCare2(convertNullTo0(tokens(CSVIndex.Care2)))

                careServiceItem.SetNeedOfCare3(convertNullTo0(tokens(CSVIndex.Care3)))

                careServiceItem.SetNeedOfCare4(convertNullTo0(tokens(CSVIndex.Care4)))

                careServiceItem.SetNeedOfCare5(convertNullTo0(tokens(CSVIndex.Care5)))
            End If
            '2012/02/09 介護度 null項目を「0」に統一する END

            careServiceItem.SetOldMeasure(tokens(CSVIndex.OldMeasure))

            careServiceItem.SetCalcPriod(tokens(CSVIndex.CalcPriod))

            If tokens(CSVIndex.LimitCount).Equals(String.Empty) Then
                careServiceItem.SetLimitCount(0)
            Else
                ' A blank count is already 0. Calculation periods 10, 11 and 12 always give 0. For
                ' other periods, counts of 100 or more also give 0. For example, period "01" with
                ' count "5" gives 5, and with count "150" gives 0.
                Select Case tokens(CSVIndex.CalcPriod)
                    ' 計算期間が以下の場合、適用期間として表示しない
                    Case "10", "11", "12"
                        careServiceItem.SetLimitCount(0)
                    Case Else
                        If (CInt(tokens(CSVIndex.LimitCount)) >= 100) Then
                            careServiceItem.SetLimitCount(0)
                        Else
                            careServiceItem.SetLimitCount(CInt(tokens(CSVIndex.LimitCount)))
                        End If
                End Select

            End If

            careServiceItem.SetRemarksCondition(tokens(CSVIndex.Remarks))

            Dim control As ServiceControlConfiguration = careServiceItem.GetControlConfiguration()
            ' Day type "2" needs all of the following: calculation unit exactly "02", combination
            ' type not "3", calculation period not 05, 06, 13, 17 or 22, and an emergency value,
            ' with blank read as "0", that is neither 1 nor 2. For example, 02/1/01/blank gives
            ' "2", but the same row with period "13" gives "1".
            If tokens(CSVIndex.CalcUnit).Equals("02") _
                AndAlso (Not tokens(CSVIndex.CombType).Equals("3")) _
                AndAlso (Not tokens(CSVIndex.CalcPriod).Equals("05")) _
                AndAlso (Not tokens(CSVIndex.CalcPriod).Equals("06")) _
                AndAlso (Not tokens(CSVIndex.CalcPriod).Equals("13")) _
                AndAlso (Not tokens(CSVIndex.CalcPriod).Equals("17")) _
                AndAlso (Not tokens(CSVIndex.CalcPriod).Equals("22")) _
                AndAlso (Not (convertNullTo0(tokens(CSVIndex.EmergencyCalc)).Equals("1"))) _
                AndAlso (Not (convertNullTo0(tokens(CSVIndex.EmergencyCalc)).Equals("2"))) _
            Then
                ' 単位種類区分が2（日）してのドロップダウンリストの設定
                control.SetServiceDayType("2")
            Else
                control.SetServiceDayType("1")
            End If

            ' 上限金額区分
            If convertNullTo0(tokens(CSVIndex.PaymentLimit)).Equals("0") Then
                ' A blank or "0" limit gives "0", and any other text, even "00", gives "1".
                control.SetSupplyLimitType("0")
            Else
                control.SetSupplyLimitType("1")
            End If


            ' 緊急区分
            control.SetEmergencyCalcType(convertNullTo0(tokens(CSVIndex.EmergencyCalc)))

            ' 宿泊区分
            Dim overnight As String = tokens(CSVIndex.CalcType)
            ' Codes 1 and 3 set only the overnight value, and code 2 sets only the consultation
            ' value. Only an unrecognised or blank code sets both to "0".
            Select Case overnight
                Case "1"
                    control.SetOvernightType("1")
                Case "2"
                    control.SetConsultationType("1")
                Case "3"
                    control.SetOvernightType("3")
                Case Else
                    control.SetOvernightType("0")
                    control.SetConsultationType("0")
            End Select


            ' サービスルームタイプ
            control.SetServiceRoomType(tokens(CSVIndex.ServiceRoomType))

            ' 施設種類
            control.SetManagementStandard(convertNullTo0(tokens(CSVIndex.ManagementStandard)))

            ' 種類数calc区分
            control.SetKindNumCalcType(convertNullTo0(tokens(CSVIndex.KindNumCalcType)))

            'サービス状態区分
            If tokens(CSVIndex.ServiceCondition).Equals("06") Then
                ' A condition of "06" is stored as "05". Every other value, including blank, is
                ' stored as read.
                control.SetServiceCondition("05")
            Else
                control.SetServiceCondition(tokens(CSVIndex.ServiceCondition))
            End If
            '受入利用者数
            control.SetAcceptUserCount(tokens(CSVIndex.AcceptUserCount))

            '特定事業区分
            control.SetSpecialOfficeType(convertNullTo0(tokens(CSVIndex.SpecialOfficeType)))

            '外部サービスサービス種類コード

            control.SetExternalServiceKindCode(tokens(CSVIndex.OutServiceKindCode))

            'サービスコード大規模事業所calc区分

            control.SetBigOfficeCalcType(convertNullTo0(tokens(CSVIndex.BigOfficeCalcType)))

            ' This reads column 32 (ServiceOfferContent). Only "1", "2" and "3" are kept, and
            ' anything else, including blank, becomes "0".
            Dim overlossrange As String = tokens(CSVIndex.ServiceOfferContent)
            Select Case overlossrange

                Case Is = "1"
                    control.SetServiceOfferContent("1")
                Case Is = "2"
                    control.SetServiceOfferContent("2")
                Case Is = "3"
                    control.SetServiceOfferContent("3")
                Case Else
                    control.SetServiceOfferContent("0")

            End Select

            '小規模多機能居宅介護ゾーン区分
            If tokens(CSVIndex.SmallOfficeZoneType).Equals("2") Then
                ' This zone type and the scope and special-area types below all keep only "2".
                ' Every other value, blank included, is stored as "0".
                control.SetSmallOfficeZoonType("2")
            Else
                control.SetSmallOfficeZoonType("0")
            End If

            '小規模範囲区分
            If tokens(CSVIndex.SmallOfficeScopeType).Equals("2") Then
                control.SetSmallOfficeScopeType("2")
            Else
                control.SetSmallOfficeScopeType("0")
            End If
            '特別地域加算区分
            If tokens(CSVIndex.ServiceZoneType).Equals("2") Then
                control.SetServiceZoneType("2")
            Else
                control.SetServiceZoneType("0")
            End If

            '小黒筋様式様式出力区分
            If tokens(CSVIndex.Syoguksn).Equals("2") _
             OrElse tokens(CSVIndex.Syoguksn).Equals("3") _
             OrElse tokens(CSVIndex.Syoguksn).Equals("4") _
             OrElse tokens(CSVIndex.Syoguksn).Equals("5") Then
                ' Only codes 2 to 5 are kept. Any other value is cleared to an empty string rather
                ' than to "0".
                control.SetSyoguksn(tokens(CSVIndex.Syoguksn))
            Else
                control.SetSyoguksn("")
            End If

            ' 単位数(小黒筋様式)
            If tokens(CSVIndex.UnitageSyoguksn).Equals(String.Empty) Then
                careServiceItem.SetUnitageSyoguksn(0)
            Else
                ' Parsed like Unitage: blank gives 0 and non-numeric text throws.
                careServiceItem.SetUnitageSyoguksn(Integer.Parse(tokens(CSVIndex.UnitageSyoguksn)))
            End If

            ' The fields set on search below are filtering criteria. Some are passed raw and keep
            ' blanks, while SpecialArea goes through convertNullTo0.
            Dim search As ServiceSearchConfiguration = careServiceItem.GetSearchConfiguration()

            ' 特別地域加算算入額
            search.SetSpecialAreaAdder(convertNullTo0(tokens(CSVIndex.SpecialArea)))
            search.SetOverLossType(tokens(CSVIndex.OverLossType))
            search.SetOfficeType(tokens(CSVIndex.OfficeType))

            ' 必要時間(開始)
            If tokens(CSVIndex.RequiredStartTime).Equals(String.Empty) Then
                search.SetRequiredStartTime(CShort(0))
            Else
                ' Short.Parse also throws on values outside -32768 to 32767, so a required time
                ' such as "40000" aborts the load.
                search.SetRequiredStartTime(Short.Parse(tokens(CSVIndex.RequiredStartTime)))
            End If

            ' 必要時間(終了)
            If tokens(CSVIndex.RequiredEndTime).Equals(String.Empty) Then
                search.SetRequiredEndTime(CShort(0))
            Else
                search.SetRequiredEndTime(Short.Parse(tokens(CSVIndex.RequiredEndTime)))
            End If

            search.SetFacilityType(tokens(CSVIndex.FacilityType))
            search.SetAllocationType(tokens(CSVIndex.AllocationType))
            search.SetExerciseSystem(tokens(CSVIndex.ExerciseSystem))
            search.SetRehabilitation(tokens(CSVIndex.Rehabilitation))
            search.SetNightWorkBase(tokens(CSVIndex.NightWork))
            search.SetAcknowledgmentWing(tokens(CSVIndex.AcknowledgWing))

            ' SpecialOfficeCare is stored as read, blank included. Every other constraint flag
            ' here turns a blank into "0".
            Dim constraint As CalcConstraint = careServiceItem.GetCalcConstraint()
            constraint.SetSpecialOfficeCare(tokens(CSVIndex.SpecialOfficeCare))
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

            Select Case tokens(CSVIndex.ServiceType)
                Case "1" ' デイサービス
                    careServiceItem.SetServiceType(ServiceType.DayService)

                Case "2" ' デイケア
                    careServiceItem.SetServiceType(ServiceType.DayCare)

                Case "3" ' ショートステイ
                    careServiceItem.SetServiceType(ServiceType.ShortStay)

                Case Else
                    ' Any unknown or blank service-type code falls back to DayService, so every
                    ' returned item has a service type.
                    careServiceItem.SetServiceType(ServiceType.DayService)

            End Select

            Return careServiceItem

        End Function

        ''' <summary>
        ''' Turns a Nothing or empty value into "0" and returns anything else unchanged, so
        ''' whitespace such as " " is kept. Tokens from String.Split are never Nothing, so for this
        ''' class's calls the empty-string test is the one that applies.
        ''' </summary>
        Private Function convertNullTo0(ByVal str As String) As String
            If str Is Nothing OrElse str.Equals(String.Empty) Then
                Return "0"
            End If
            Return str
        End Function
    End Class
End Namespace
