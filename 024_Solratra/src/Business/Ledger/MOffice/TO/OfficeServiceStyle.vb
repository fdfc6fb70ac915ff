' Holds one office's billing form details for a service month as plain strings: office number and
' name, service kind, form number and name, exchange information number, and month. It does no
' lookup or validation, and each getter returns what the matching setter stored. The constructor
' starts every field as an empty string.
Imports Business.ControlMaster

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

    ''' <summary>
    ''' 請求書作成事業所サービス(様式単位)を表します。
    ''' </summary>
    Public Class OfficeServiceStyle

#Region "変数定義"

        ''' <summary>
        ''' Kept as text rather than a number, so leading zeros in the code are preserved.
        ''' </summary>
        Private officeNo As String
        Private officeName As String
        ''' <summary>
        ''' A plain code string, unlike the resolved ServiceKind object kept by OfficeService.
        ''' </summary>
        Private serviceKind As String
        Private youshikiNo As String
        Private youshikiName1 As String
        Private exchangeInfoIdentificationNo As String
        ''' <summary>
        ''' Held as the string the caller supplies, with no format check here.
        ''' </summary>
        Private serviceMonth As String

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Sub New()
            ' Starting every field empty means a getter on a fresh object returns an empty string
            ' rather than Nothing, until a setter stores Nothing.
            Me.officeNo = String.Empty
            Me.officeName = String.Empty
            Me.serviceKind = String.Empty
            Me.youshikiNo = String.Empty
            Me.youshikiName1 = String.Empty
            Me.exchangeInfoIdentificationNo = String.Empty
            Me.serviceMonth = String.Empty
        End Sub

#End Region

#Region "メソッド"

#Region "Getter"

        ''' <summary>
        ''' 事業所または施設の事業主体所在地コードを返します。
        ''' </summary>
        ''' <returns>事業所または施設の事業主体所在地コード</returns>
        Public Function GetOfficeNo() As String
            Return Me.officeNo
        End Function

        ''' <summary>
        ''' 事業所名称を返します。
        ''' </summary>
        ''' <returns>事業所名称</returns>
        Public Function GetOfficeName() As String
            Return Me.officeName
        End Function

        ''' <summary>
        ''' サービス種類番号を返します。
        ''' </summary>
        ''' <returns>サービス種類番号</returns>
        Public Function GetServiceKind() As String
            Return Me.serviceKind
        End Function

        ''' <summary>
        ''' 国保連請求仕様Ｖ2.0における様式番号を返します。
        ''' </summary>
        ''' <returns>国保連請求仕様Ｖ2.0における様式番号</returns>
        Public Function GetYoushikiNo() As String
            Return Me.youshikiNo
        End Function

        ''' <summary>
        ''' 様式の名称を返します。
        ''' </summary>
        ''' <returns>様式の名称</returns>
        Public Function GetYoushikiName1() As String
            Return Me.youshikiName1
        End Function

        ''' <summary>
        ''' 交換情報番号を返します。
        ''' </summary>
        ''' <returns>交換情報番号</returns>
        Public Function GetExchangeInfoIdentificationNo() As String
            Return Me.exchangeInfoIdentificationNo
        End Function

        ''' <summary>
        ''' サービス年月を返します。
        ''' </summary>
        ''' <returns>サービス年月</returns>
        Public Function GetServiceMonth() As String
            Return Me.serviceMonth
        End Function

#End Region

#Region "Setter"

        ''' <summary>
        ''' 事業所または施設の事業主体所在地コードを指定された値に設定します。
        ''' </summary>
        ''' <param name="officeNo">事業所または施設の事業主体所在地コード</param>
        Public Sub SetOfficeNo(ByVal officeNo As String)
            ' Stores the value as given, with no trimming or check, so passing Nothing replaces
            ' the empty default.
            Me.officeNo = officeNo
        End Sub

        ''' <summary>
        ''' 事業所名称を指定された値に設定します。
        ''' </summary>
        ''' <param name="officeName">事業所名称</param>
        Public Sub SetOfficeName(ByVal officeName As String)
            Me.officeName = officeName
        End Sub

        ''' <summary>
        ''' サービス種類番号を指定された値に設定します。
        ''' </summary>
        ''' <param name="serviceKind">サービス種類番号</param>
        Public Sub SetServiceKind(ByVal serviceKind As String)
            Me.serviceKind = serviceKind
        End Sub

        ''' <summary>
        ''' 国保連請求仕様Ｖ2.0における様式番号を指定された値に設定します。
        ''' </summary>
        ''' <param name="youshikiNo">国保連請求仕様Ｖ2.0における様式番号</param>
        Public Sub SetYoushikiNo(ByVal youshikiNo As String)
            Me.youshikiNo = youshikiNo
        End Sub

        ''' <summary>
        ''' 様式の名称を指定された値に設定します。
        ''' </summary>
        ''' <param name="youshikiName1">様式の名称</param>
        Public Sub SetYoushikiName1(ByVal youshikiName1 As String)
            Me.youshikiName1 = youshikiName1
        End Sub

        ''' <summary>
        ''' 交換情報番号を指定された値に設定します。
        ''' </summary>
        ''' <param name="exchangeInfoIdentificationNo">交換情報番号</param>
        Public Sub SetExchangeInfoIdentificationNo(ByVal exchangeInfoIdentificationNo As String)
            Me.exchangeInfoIdentificationNo = exchangeInfoIdentificationNo
        End Sub

        ''' <summary>
        ''' サービス年月を指定された値に設定します。
        ''' </summary>
        ''' <param name="serviceMonth">サービス年月</param>
        Public Sub SetServiceMonth(ByVal serviceMonth As String)
            Me.serviceMonth = serviceMonth
        End Sub

#End Region

#End Region

    End Class

End Namespace
