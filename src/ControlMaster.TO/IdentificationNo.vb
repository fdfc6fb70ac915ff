''' <summary>
''' 識別番号マスタ(様式番号ごとの識別番号と様式名称、適用期間)を表すTOクラス.
''' </summary>
''' <remarks>
''' IdentificationNoMasterDAOが1行ごとに生成します。
''' </remarks>
Public Class IdentificationNo

    ''' <summary>様式番号</summary>
    Private styleNo As String
    ''' <summary>適用開始月</summary>
    Private startMonth As String
    ''' <summary>適用終了月</summary>
    Private endMonth As String
    ''' <summary>識別番号</summary>
    Private no As String
    ''' <summary>様式名称</summary>
    Private styleName As String
    ''' <summary>様式正式名称</summary>
    Private styleFullName As String
    ''' <summary>様式補足名称</summary>
    Private styleSubName As String
    ''' <summary>様式補足名称2</summary>
    Private styleSubName2 As String

#Region "コンストラクタ"

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    Public Sub New()
    End Sub

#End Region

#Region "取得メソッド"

    ''' <summary>
    ''' The only constructor sets nothing, so every field starts as Nothing. Each getter returns
    ''' Nothing until its matching setter runs.
    ''' </summary>
    Public Function GetStyleNo() As String
        Return Me.styleNo
    End Function

    Public Function GetStartMonth() As String
        Return Me.startMonth
    End Function

    Public Function GetEndMonth() As String
        Return Me.endMonth
    End Function

    ''' <summary>
    ''' The identification number is held apart from the style number, so a complete row needs both
    ''' set.
    ''' </summary>
    Public Function GetNo() As String
        Return Me.no
    End Function

    Public Function GetStyleName() As String
        Return Me.styleName
    End Function

    Public Function GetStyleFullName() As String
        Return Me.styleFullName
    End Function

    Public Function GetStyleSubName() As String
        Return Me.styleSubName
    End Function

    Public Function GetStyleSubName2() As String
        Return Me.styleSubName2
    End Function

#End Region

#Region "設定メソッド"

    ''' <summary>
    ''' Setters store the value exactly as given, with no trimming or checks, and the instance stays
    ''' changeable after loading.
    ''' </summary>
    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    Public Sub SetStartMonth(ByVal startMonth As String)
        Me.startMonth = startMonth
    End Sub

    ''' <summary>
    ''' Start and end months have separate setters, and nothing here checks that the end does not
    ''' come before the start.
    ''' </summary>
    Public Sub SetEndMonth(ByVal endMonth As String)
        Me.endMonth = endMonth
    End Sub

    Public Sub SetNo(ByVal no As String)
        Me.no = no
    End Sub

    ''' <summary>
    ''' The four name fields are set one by one, so any name left unset reads back as Nothing rather
    ''' than an empty string.
    ''' </summary>
    Public Sub SetStyleName(ByVal styleName As String)
        Me.styleName = styleName
    End Sub

    Public Sub SetStyleFullName(ByVal styleFullName As String)
        Me.styleFullName = styleFullName
    End Sub

    Public Sub SetStyleSubName(ByVal styleSubName As String)
        Me.styleSubName = styleSubName
    End Sub

    Public Sub SetStyleSubName2(ByVal styleSubName2 As String)
        Me.styleSubName2 = styleSubName2
    End Sub

#End Region

End Class
