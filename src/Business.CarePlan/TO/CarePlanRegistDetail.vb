Namespace [TO]

    ''' <summary>
    ''' ケアプラン登録明細（利用者、サービス種類、事業所、サービス期間）
    ''' </summary>
    Public Class CarePlanRegistDetail

        ''' <summary>
        ''' CarePlanManager.GetRegistDetails sorts details by this text with an ordinal comparison,
        ''' so numbers of equal length sort as numbers would, for example "00100001" before
        ''' "00200002"; a number of another length or with spaces would break that order.
        ''' </summary>
        Private insuranceNo As String = String.Empty         '保険者番号（"00"＋6桁）
        Private insuredNo As String = String.Empty           '被保険者番号
        Private serviceKindCode As String = String.Empty     'サービス種類コード
        Private serviceOfficeNo As String = String.Empty     '事業所番号
        ''' <summary>
        ''' Start and end months are kept as the text read from the received file, with no parsing
        ''' and no check that the start precedes the end.
        ''' </summary>
        Private serviceStartYM As String = String.Empty      'サービス開始年月
        Private serviceEndYM As String = String.Empty        'サービス終了年月

        Public Function GetInsuranceNo() As String
            Return insuranceNo
        End Function

        Public Function GetInsuredNo() As String
            Return insuredNo
        End Function

        ''' <summary>
        ''' Service kind and office number come from the received file's detail columns
        ''' ServiceKindCode and ServiceOfficeNo.
        ''' </summary>
        Public Function GetServiceKindCode() As String
            Return serviceKindCode
        End Function

        Public Function GetServiceOfficeNo() As String
            Return serviceOfficeNo
        End Function

        Public Function GetServiceStartYM() As String
            Return serviceStartYM
        End Function

        Public Function GetServiceEndYM() As String
            Return serviceEndYM
        End Function

        ''' <summary>
        ''' Setters perform no validation; GetRegistDetails passes the file columns after stripping
        ''' spaces and double quotes.
        ''' </summary>
        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            Me.insuranceNo = insuranceNo
        End Sub

        Public Sub SetInsuredNo(ByVal insuredNo As String)
            Me.insuredNo = insuredNo
        End Sub

        Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
            Me.serviceKindCode = serviceKindCode
        End Sub

        Public Sub SetServiceOfficeNo(ByVal serviceOfficeNo As String)
            Me.serviceOfficeNo = serviceOfficeNo
        End Sub

        Public Sub SetServiceStartYM(ByVal serviceStartYM As String)
            Me.serviceStartYM = serviceStartYM
        End Sub

        Public Sub SetServiceEndYM(ByVal serviceEndYM As String)
            Me.serviceEndYM = serviceEndYM
        End Sub

    End Class

End Namespace
