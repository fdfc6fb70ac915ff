Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

    ''' <summary>
    ''' 給付管理票明細情報クラス
    ''' </summary>
    ''' <remarks>
    ''' 給付管理票の明細１行（サービス事業所、指定／基準該当等事業所区分、サービス種類、
    ''' 給付計画単位数）を表す。明細行番号は 1 から、合計行は BenefitTerminalInfo（99）。
    ''' </remarks>
    Public Class BenefitDetailInfo

#Region "フィールド"
        ''' <summary>明細行番号</summary>
        Private detailSeq As Integer = 0
        ''' <summary>サービス事業所番号</summary>
        Private serviceOfficeNo As String = String.Empty
        ''' <summary>サービス事業所名</summary>
        Private serviceOfficeName As String = String.Empty
        ''' <summary>指定／基準該当等事業所区分コード</summary>
        Private businessOfficeType As String = String.Empty
        ''' <summary>サービス種類コード</summary>
        Private serviceKindCode As String = String.Empty
        ''' <summary>サービス種類名</summary>
        Private serviceKindName As String = String.Empty
        ''' <summary>給付計画単位数</summary>
        Private supplyPlanUnitage As Integer = 0
#End Region

#Region "参照メソッド"
        ''' <summary>明細行番号を返す</summary>
        Public Function GetDetailSeq() As Integer
            ' Starts at 0, which BenefitDetailInfoList.AddDetail treats as unnumbered and replaces
            ' with the highest number in the list plus one; UpdateDetail and RemoveDetail find
            ' rows by this value.
            Return detailSeq
        End Function

        ''' <summary>サービス事業所番号を返す</summary>
        Public Function GetServiceOfficeNo() As String
            Return serviceOfficeNo
        End Function

        ''' <summary>サービス事業所名を返す</summary>
        Public Function GetServiceOfficeName() As String
            Return serviceOfficeName
        End Function

        ''' <summary>指定／基準該当等事業所区分コードを返す</summary>
        Public Function GetBusinessOfficeType() As String
            Return businessOfficeType
        End Function

        ''' <summary>
        ''' 指定／基準該当等事業所区分名を返す（事業所区分のコード名称、ない場合は空文字）
        ''' </summary>
        Public Function GetBusinessOfficeTypeName() As String
            ' Scans the office type list from CodeNameMaster on every call and returns the name of
            ' the first entry whose code equals businessOfficeType; when nothing matches, the loop
            ' ends and the method returns String.Empty.
            For Each codeName As CodeName In CodeNameMaster.GetInstance().GetOfficeTypes()
                ' String.Equals compares ordinally and case-sensitively, so a stored code with
                ' extra spaces or different letter case does not match any entry.
                If codeName.GetCode().Equals(businessOfficeType) Then
                    Return codeName.GetName()
                End If
            Next
            Return String.Empty
        End Function

        ''' <summary>サービス種類コードを返す</summary>
        Public Function GetServiceKindCode() As String
            Return serviceKindCode
        End Function

        ''' <summary>サービス種類名を返す</summary>
        Public Function GetServiceKindName() As String
            Return serviceKindName
        End Function

        ''' <summary>給付計画単位数を返す</summary>
        Public Function GetSupplyPlanUnitage() As Integer
            ' Kept as Integer; BenefitDetailInfoList.CalcDetail adds these values into Long
            ' totals.
            Return supplyPlanUnitage
        End Function
#End Region

#Region "設定メソッド"
        Public Sub SetDetailSeq(ByVal detailSeq As Integer)
            ' Changing the number of a row already held in a BenefitDetailInfoList changes which
            ' row UpdateDetail and RemoveDetail match, since they compare numbers only.
            Me.detailSeq = detailSeq
        End Sub

        Public Sub SetServiceOfficeNo(ByVal serviceOfficeNo As String)
            Me.serviceOfficeNo = serviceOfficeNo
        End Sub

        Public Sub SetServiceOfficeName(ByVal serviceOfficeName As String)
            Me.serviceOfficeName = serviceOfficeName
        End Sub

        Public Sub SetBusinessOfficeType(ByVal businessOfficeType As String)
            ' In CalcDetail a code of "1" adds this row's units to the specified-service subtotal
            ' and "2" to the standard-pertinent subtotal; any other code counts only toward the
            ' grand total.
            Me.businessOfficeType = businessOfficeType
        End Sub

        Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
            Me.serviceKindCode = serviceKindCode
        End Sub

        Public Sub SetServiceKindName(ByVal serviceKindName As String)
            Me.serviceKindName = serviceKindName
        End Sub

        Public Sub SetSupplyPlanUnitage(ByVal supplyPlanUnitage As Integer)
            ' Setters store the value as given with no range check, so a negative unit count
            ' lowers the totals computed in CalcDetail.
            Me.supplyPlanUnitage = supplyPlanUnitage
        End Sub
#End Region

    End Class

End Namespace
