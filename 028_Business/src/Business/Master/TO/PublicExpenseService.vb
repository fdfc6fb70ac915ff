' Holds one service kind that a public-expense law may cover: the law number, service kind code,
' start month and display name. It also has five Boolean flags for detail, emergency facility
' care, specific medical, meal and specific-entrance costs. Setters store values as given. Clone
' makes a field-by-field copy, and ToString prints every field as a labelled line.
Imports System.Text

Namespace Business.Master.TO
Public Class PublicExpenseService

    Implements ICloneable

    Private lawNo As String = String.Empty
    Private serviceKindCode As String = String.Empty
    Private startMonth As String = String.Empty
    '内訳 指定があればtrue 0 or 1を指定の一番下に持つ？
    Private details As Boolean = False
    '緊急時施設療養費。介護保険上の短期入所だが医療の延長なので、公費可
    Private urgent As Boolean = False
    '訪問看護特別管理加算と、介護施設特別診療費
    Private specificMedical As Boolean = False
    '食事に関する費用
    Private meal As Boolean = False
    '特定入所者介護サービス費・特例特定入所者サービス費
    Private specificEntrance As Boolean = False

    Private serviceKindName As String = String.Empty

    '取得処理
    Public Function GetLawNo() As String
        Return lawNo
    End Function

    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function

    Public Function GetStartMonth() As String
        Return startMonth
    End Function

    Public Function IsDetails() As Boolean
        Return details
    End Function

    Public Function IsUrgent() As Boolean
        Return urgent
    End Function

    Public Function IsSpecificMedical() As Boolean
        Return specificMedical
    End Function

    Public Function IsMeal() As Boolean
        Return meal
    End Function

    Public Function IsSpecificEntrance() As Boolean
        Return specificEntrance
    End Function

    '設定系メソッド
    Public Sub SetLawNo(ByVal lawNo As String)
        Me.lawNo = lawNo
    End Sub
    ''' <summary>
    ''' PublicExpenseServiceList keys each service by this code when it is added. Changing the code
    ''' afterwards leaves the entry under the old key, while later modify or remove calls look up
    ''' the new code.
    ''' </summary>
    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub
    Public Sub SetStartMonth(ByVal startMonth As String)
        Me.startMonth = startMonth
    End Sub
    Public Sub SetDetails(ByVal details As Boolean)
        Me.details = details
    End Sub
    Public Sub SetUrgent(ByVal urgent As Boolean)
        Me.urgent = urgent
    End Sub
    Public Sub SetSpecificMedical(ByVal specificMedical As Boolean)
        Me.specificMedical = specificMedical
    End Sub
    Public Sub SetMeal(ByVal meal As Boolean)
        Me.meal = meal
    End Sub
    Public Sub SetSpecificEntrance(ByVal specificEntrance As Boolean)
        Me.specificEntrance = specificEntrance
    End Sub
    Public Function GetServiceKindName() As String
        Return serviceKindName
    End Function
    Public Sub SetServiceKindName(ByVal serviceKindName As String)
        Me.serviceKindName = serviceKindName
    End Sub
    ''' <summary>
    ''' MemberwiseClone copies each field. All fields are strings or Booleans, and strings cannot
    ''' change, so the copy can be edited without affecting the original.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return Me.MemberwiseClone()
    End Function

    ''' <summary>
    ''' String fields are joined with +, and the Boolean flags with &amp;, which turns each flag
    ''' into True or False text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buffer As New StringBuilder
        buffer.Append("法別番号　　　　　　　　　　　　：" + Me.lawNo + ControlChars.NewLine)
        buffer.Append("サービス種類コード　　　　　　　：" + Me.serviceKindCode + ControlChars.NewLine)
        buffer.Append("適用開始年月　　　　　　　　　　：" + Me.startMonth + ControlChars.NewLine)
        buffer.Append("明細フラグ　　　　　　　　　　　：" & Me.details & ControlChars.NewLine)
        buffer.Append("緊急時施設療養費フラグ　　　　　：" & Me.urgent & ControlChars.NewLine)
        buffer.Append("特定診療費フラグ　　　　　　　　：" & Me.specificMedical & ControlChars.NewLine)
        buffer.Append("食事費用フラグ　　　　　　　　　：" & Me.meal & ControlChars.NewLine)
        buffer.Append("特定入所者介護サービス費用フラグ：" & Me.specificEntrance & ControlChars.NewLine)
        buffer.Append("サービス種類名称　　　　　　　  ：" + Me.serviceKindName + ControlChars.NewLine)

        Return buffer.ToString

    End Function

End Class
End Namespace
