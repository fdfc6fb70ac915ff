' Fills the parameter collections of OLE DB commands that read and write the enterprise service
' master, and rebuilds a light EnterpriseService from a reader row. The Set helpers take values
' from an EnterpriseService, a CareService or plain strings and append OleDbParameter objects in a
' fixed order. OLE DB binds parameters by position, not by name, so that order must match the
' placeholders of the statement or procedure the caller runs. The caller creates the command,
' calls one helper, then executes it; the helpers keep no state and execute nothing themselves. A
' shared function cuts insurer numbers down to six characters.
Option Strict Off
Imports Business.Master.TO
Imports U_Resource.Resource
Imports DAO.DBUtil

Namespace Business.Master.DAO
    Partial Public Class EnterpriseServiceDAO
        Implements IEnterpriseServiceMasterDAO


        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：独自サービスのデータをマスタに登録する。</para>
        ''' <para>機能説明　　　：ストアドプロシージャーを用いて、データを登録する。</para>
        ''' </summary>
        ''' <param name="command">ストアドプロシージャー実行のためのコマンド</param>
        ''' <param name="enterpriService">独自サービス保持するTO</param>
        '''*****************************************************************************
        Private Sub SetUpdateParameters(ByRef command As System.Data.IDbCommand, _
                                        ByVal enterpriService As EnterpriseService)

            ' Both sub-configurations are fetched once and reused below. The control configuration
            ' supplies only the supply-limit type, and the search configuration supplies the adder
            ' and special-case flags.
            Dim serviceData As ServiceControlConfiguration = enterpriService.GetControlConfiguration
            Dim searchCondition As ServiceSearchConfiguration = enterpriService.GetSearchConfiguration()

            ' Parameters are appended in exactly the order the update expects. The names are only
            ' labels for OLE DB, so inserting, removing or reordering a line here shifts every
            ' later value into the wrong placeholder.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMD", enterpriService.GetEndDate()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSRYK_KNJ", enterpriService.GetServiceName()))
            ' Numeric and code values from here on go through ToObj before binding. The end date
            ' and service name above are bound straight from their getters.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_GSI_TNI", ToObj(enterpriService.GetUnitage())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_STETNI_COD", ToObj(enterpriService.GetCalcUnit())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SGN_SUU", ToObj(enterpriService.GetLimitCount())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SNT_SUU", ToObj(enterpriService.GetCalcPriod())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKULMT_KBN", ToObj(serviceData.GetSupplyLimitType())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYF_PER", ToObj(enterpriService.GetBenefitRate)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RIYFTN_GAK", ToObj(enterpriService.GetUserWeightedAmount)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_JGYJKY_KBN", ToObj(enterpriService.GetJigyoTaisyo)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YSN1JKY_KBN", ToObj(enterpriService.GetNeedOfSupport1())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YSN2JKY_KBN", ToObj(enterpriService.GetNeedOfSupport2())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG1JKY_KBN", ToObj(enterpriService.GetNeedOfCare1())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG2JKY_KBN", ToObj(enterpriService.GetNeedOfCare2())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG3JKY_KBN", ToObj(enterpriService.GetNeedOfCare3())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG4JKY_KBN", ToObj(enterpriService.GetNeedOfCare4())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG5JKY_KBN", ToObj(enterpriService.GetNeedOfCare5())))
            ' The constant "1" is bound whatever service is being saved, so this helper never
            ' writes any other value to that column.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KKHITK_KBN", "1"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TNISKB_COD", ToObj(enterpriService.GetUnitageType())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", ToObj(searchCondition.GetSpecialAreaAdder())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", ToObj(enterpriService.GetRemarksCondition())))
            ' The constant "5" is likewise fixed for every update built by this helper.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_MSTSBT_KBN", "5"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SJGSARAKSN_KBN", ToObj(searchCondition.GetOfficedivision())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SJGSSCLKSN_KBN", ToObj(searchCondition.GetScaledivision())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_MAMGSVSKSN_KBN", ToObj(searchCondition.GetAreaivision())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SYOGUKSN_KBN", ToObj(searchCondition.GetSyoguksn())))
            ' An empty Syoguksn flag makes the matching unit column DBNull instead of converting
            ' the unit value. Otherwise ToInt converts it. For example, if the flag is "" the unit
            ' is never read; if the flag is set, GetUnitageSyoguksn is converted. GetSyoguksn must
            ' not return Nothing, because calling Equals on Nothing throws NullReferenceException.
            If searchCondition.GetSyoguksn().Equals(String.Empty) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SYOGUKSN_TNI", DBNull.Value))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SYOGUKSN_TNI", ToInt(enterpriService.GetUnitageSyoguksn())))
            End If

            ' The same pattern repeats for the three Sogo values. An empty string becomes DBNull,
            ' and a non-empty one is bound as returned, without ToObj. Each getter must return a
            ' non-Nothing string for the Equals test to run.
            If enterpriService.GetSogoServiceCategoryType.Equals(String.Empty) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SOSVSCLS_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SOSVSCLS_KBN", enterpriService.GetSogoServiceCategoryType))
            End If

            If enterpriService.GetsogoServiceChangeType.Equals(String.Empty) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SOSVSCHG_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SOSVSCHG_KBN", enterpriService.GetsogoServiceChangeType))
            End If

            If enterpriService.GetSogoRateGakuType.Equals(String.Empty) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SOHTN_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SOHTN_KBN", enterpriService.GetSogoRateGakuType))
            End If

            ' The remaining search-configuration flags go back to the ToObj path used before the
            ' conditional block.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKTSYOGUKSN_KBN", ToObj(searchCondition.GetTokuteiSyoguksn())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KANSENTOK_KBN", ToObj(searchCondition.GetKaigoKansenTokurei())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SMBLDGSN_KBN", ToObj(searchCondition.GetSmbldgsn())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_BASEUPKSN_KBN", ToObj(searchCondition.GetBaseupSienKsn())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RIYOUTEIIN_KBN", ToObj(searchCondition.GetRiyouTeiinType())))
            ' The insurer number, kind code, item code and start date close the list, after all
            ' the values being written. Positional binding means they must stay last and in this
            ' order.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", enterpriService.GetInsuranceNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", enterpriService.GetServiceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSKMK_COD", enterpriService.GetServiceItemCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", enterpriService.GetStartDate))

        End Sub

        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：サービスの変更を行う際、同データを設定する。</para>
        ''' <para>機能説明　　　：サービスを設定するコマンドを生成する</para>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="enterpriService">サービス</param>
        '''*****************************************************************************
        Private Sub SetFindEnterpriseServiceForChangeTypeParameters(ByRef command As System.Data.IDbCommand, _
                                                                    ByVal enterpriService As EnterpriseService)

            ' The start date is added twice with the same name. Binding is by position, so the
            ' second copy fills a second placeholder rather than replacing the first, and the
            ' statement must use exactly four placeholders in this order.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", enterpriService.GetServiceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSKMK_COD", enterpriService.GetServiceItemCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", enterpriService.GetStartDate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", enterpriService.GetStartDate))

        End Sub


        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：データベースのデータを、オブジェクトに集めアセンブルする。</para>
        ''' <para>機能説明　　　：データベースのデータを、オブジェクトに集めアセンブルする。</para>
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        '''*****************************************************************************
        Private Function AssembleEnterpriseServices(ByVal dataReader As System.Data.IDataReader) As EnterpriseService
            ' Only the kind code, item code and name columns are read. Every other field keeps
            ' whatever the EnterpriseService constructor gives it, so a caller that needs dates,
            ' rates or limits must load them another way.
            Dim enterpriService As New EnterpriseService

            ' Columns are read by name through the reader's indexer, so the query feeding this
            ' reader must return all three names. Each value passes through ToStr before it is
            ' stored.
            enterpriService.SetServiceKindCode(ToStr(dataReader("DB_SVSSYU_COD")))
            enterpriService.SetServiceItemCode(ToStr(dataReader("DB_SVSKMK_COD")))
            enterpriService.SetServiceName(ToStr(dataReader("DB_SVSRYK_KNJ")))

            Return enterpriService
        End Function

        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：サービスの変更を行う際、同サービス変更前データを設定する。</para>
        ''' <para>機能説明　　　：サービスを設定するコマンドを生成する</para>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="enterpriService">サービス</param>
        '''*****************************************************************************
        Private Sub SetFindSampleServiceParameters(ByRef command As System.Data.IDbCommand, _
                                                   ByVal enterpriService As CareService)
            ' This builds the same four-value sequence as
            ' SetFindEnterpriseServiceForChangeTypeParameters, including the repeated start date,
            ' but reads it from a CareService. Both statements can therefore share the same
            ' placeholder layout.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", enterpriService.GetServiceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSKMK_COD", enterpriService.GetServiceItemCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", enterpriService.GetStartDate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", enterpriService.GetStartDate))
        End Sub


        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：サービスの個数を取得する</para>
        ''' <para>機能説明　　　：サービスの個数を取得する</para>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="yyyymmdd">システム日付</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        '''*****************************************************************************
        Private Sub SetGetCountOfServiceParameters(ByRef command As System.Data.IDbCommand, _
                                                   ByVal yyyymmdd As String, _
                                                   ByVal serviceKindCode As String)
            ' One date is bound into both the start and end positions, so a single reference date
            ' is compared against two placeholders. The service kind code follows in third place.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
        End Sub

        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：事業所サービスの取得のパラメータをセットする</para>
        ''' <para>機能説明　　　：事業所サービスの取得のパラメータをセットする</para>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        '''*****************************************************************************
        Private Sub SetOfficeEnterpriseServicesParameters(ByRef command As System.Data.IDbCommand, _
                                                          ByVal insuranceNo As String, _
                                                          ByVal officeNo As String, _
                                                          ByVal serviceKind As String, _
                                                          ByVal optionSearchCondition As ServiceMasterOptionSearchCondition, _
                                                          ByVal yyyymmdd As String)
            ' The insurer number, kind and office number are always first. An optional care-state
            ' flag may follow, and the two dates always come last. The statement therefore
            ' receives either five or six positional values.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKind))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_JGS_BAN", officeNo))

            ' When no option condition is given, no flag parameter is added. Each listed
            ' care-state code adds exactly one flag set to "1". For example, "22" adds
            ' DB_YKG2JKY_KBN = "1", and "12" adds DB_YSN1JKY_KBN = "1". Any unlisted code falls
            ' through the Select Case and adds nothing, just like Nothing does.
            If optionSearchCondition IsNot Nothing Then
                Select Case optionSearchCondition.GetCareStateCode()
                    Case "06"
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_JGYJKY_KBN", "1"))
                    Case "21"
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG1JKY_KBN", "1"))
                    Case "22"
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG2JKY_KBN", "1"))
                    Case "23"
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG3JKY_KBN", "1"))
                    Case "24"
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG4JKY_KBN", "1"))
                    Case "25"
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKG5JKY_KBN", "1"))
                    Case "12"
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YSN1JKY_KBN", "1"))
                    Case "13"
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YSN2JKY_KBN", "1"))
                End Select
            End If
            ' The reference date is bound twice after the optional flag. Its position is the
            ' fourth and fifth value, or the fifth and sixth, depending on whether a flag was
            ' added above.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
        End Sub

        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：保険者の違うサービス単位数セットする</para>
        ''' <para>機能説明　　　：ストアドプロシージャーに設定する保険者の違うサービス単位数セットする</para>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        '''*****************************************************************************
        Private Sub SetFindEnterpriseServiceUnitage(ByRef command As IDbCommand, _
                                                    ByVal serviceKindCode As String, _
                                                    ByVal serviceItemCode As String, _
                                                    ByVal insuranceNo As String, _
                                                    ByVal sSHokensyaCD As String)

            ' An empty code or "000000" falls back to the insurance number passed in; any other
            ' code is bound instead of it. For example, sSHokensyaCD "" with insuranceNo "123456"
            ' binds "123456". With sSHokensyaCD "654321", "654321" is bound and insuranceNo is
            ' ignored.
            If sSHokensyaCD = String.Empty OrElse sSHokensyaCD = "000000" Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", sSHokensyaCD))
            End If
            ' The kind and item codes always follow the insurer value, whichever branch chose it.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", sSHokensyaCD))
        End Sub

        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：保険者コードの違うサービス削除をセットする</para>
        ''' <para>機能説明　　　：ストアドプロシージャーに設定する保険異なるサービス単位数セットする</para>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        '''*****************************************************************************
        Private Sub SetDeleteHokenNoParameters(ByRef command As IDbCommand, _
                                                    ByVal hokenNo As String, _
                                                    ByVal selectedYMD As String, _
                                                    ByVal removeFlag As Boolean)

            ' There are three outcomes. With removeFlag True and a real selected date, three
            ' values are bound. With removeFlag True and an empty date or "99999999", only the
            ' insurer number is bound. With removeFlag False, only the insurer number is bound as
            ' well.
            If removeFlag = True Then
                If Not String.IsNullOrEmpty(selectedYMD) AndAlso Not selectedYMD.Equals("99999999") Then
                    ' The insurer number is added twice, followed by the end date. Under
                    ' positional binding these fill three separate placeholders, so the statement
                    ' used for this case must expect three values.
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", hokenNo))
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", hokenNo))
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMD", selectedYMD))
                Else
                    ' An empty or "99999999" selected date binds the same single value as the
                    ' removeFlag False branch, so both can share one statement shape.
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", hokenNo))
                End If

            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", hokenNo))
            End If

        End Sub

        '''*****************************************************************************
        ''' <summary>
        ''' <para>メソッド名　　：サービスの変更を行う前、同サービスの変更前データを設定する事業所の付加値を取得するための特殊区分パラメータをセットする</para>
        ''' <para>機能説明　　　：サービスを設定するコマンドを生成する</para>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="enterpriseServiceInfo">独自サービス</param>
        '''*****************************************************************************
        Private Sub SetFindSampleServiceBySyoguksnKbnParameters(ByRef command As IDbCommand, _
                                                   ByVal enterpriseServiceInfo As EnterpriseService)

            ' Five values are bound: kind, item, start date, end date and the Syoguksn flag. The
            ' flag is bound as returned, with no ToObj and no DBNull substitution, unlike in
            ' SetUpdateParameters.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", enterpriseServiceInfo.GetServiceKindCode()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSKMK_COD", enterpriseServiceInfo.GetServiceItemCode()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", enterpriseServiceInfo.GetStartDate()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMD", enterpriseServiceInfo.GetEndDate()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SYOGUKSN_KBN", enterpriseServiceInfo.GetSearchConfiguration().GetSyoguksn))

        End Sub

        ''' <summary>
        ''' Binds one reference date into both date positions, then the kind code and the insurer
        ''' code as given. Unlike SetFindEnterpriseServiceUnitage, an empty or "000000" insurer code
        ''' is bound unchanged, with no fallback.
        ''' </summary>
        Private Sub SetFindEnterpriseServicesByServiceKindParameters(ByRef command As System.Data.IDbCommand, _
                                                                     ByVal yyyymmdd As String, _
                                                                     ByVal serviceKindCode As String, _
                                                                     ByVal sSHokensyaCD As String)

            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", sSHokensyaCD))

        End Sub

        ''' <summary>
        ''' 被保険者の単位数を検索するSQL文のパラメータのセットする
        ''' </summary>
        ''' <param name="command">SQL文</param>
        ''' <param name="hokenNo">保険者番号</param>
        Private Sub SetFindUnitageCount(ByRef command As IDbCommand, _
                                        ByVal hokenNo As String)

            ' The insurer number is the only value, so the matching statement must have exactly
            ' one placeholder.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", hokenNo))

        End Sub

        ''' <summary>
        ''' 保険者番号を6桁にする
        ''' </summary>
        ''' <param name="insureNo">保険者番号</param>
        Public Shared Function getSixdigitInsureNo(ByVal insureNo As String) As String
            ' Nothing or an empty string is returned unchanged, and so is a six-character value.
            ' Every other length is cut from the third character onward.
            Dim result As String
            If String.IsNullOrEmpty(insureNo) Then
                result = insureNo
            ElseIf insureNo.Length = 6 Then
                result = insureNo
            Else
                ' Substring(2, 6) keeps characters three to eight. For example, "12345678" becomes
                ' "345678", and a longer input also loses everything after the eighth character.
                ' An input of seven characters, or any length other than six that is under eight,
                ' throws ArgumentOutOfRangeException.
                result = insureNo.Substring(2, 6)
            End If
            Return result
        End Function
    End Class
End Namespace
