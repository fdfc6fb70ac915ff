' Holds one row of area unit-price data. Each row has an area type, a payroll type code with its
' name, start and end months kept as strings, and an integer unit price. Each field is read and
' written through a Get/Set pair with no checks. The constructor starts every string at
' String.Empty and the price at 0, so no getter returns Nothing before a setter is called. Clone
' and ToString work on the whole object.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO


    ''' <summary>
    ''' 地域単価マスタを表すクラス.
    ''' 
    ''' <remarks>
    ''' <para>変更履歴</para>
    ''' <para>------------------------------------------------------------------------</para>
    ''' <para>$Log$</para>
    ''' </remarks>
    ''' </summary>
    Public Class AreaPriceMaster
        Implements ICloneable

        Private areaTypes As String
        Private payrollTypeCode As String
        ''' <summary>
        ''' Start and end months are plain strings that nothing here parses or compares, so any
        ''' check that the start comes before the end must happen in callers.
        ''' </summary>
        Private startMonth As String
        Private endMonth As String
        Private unitPrice As Integer
        Private payrollTypeName As String

        Public Sub New()
            areaTypes = String.Empty
            payrollTypeCode = String.Empty
            startMonth = String.Empty
            endMonth = String.Empty
            unitPrice = 0
            payrollTypeName = String.Empty
        End Sub

        Public Function GetAreaTypes() As String
            Return areaTypes
        End Function
        Public Function GetPayrollTypeCode() As String
            Return payrollTypeCode
        End Function
        Public Function GetUnitPrice() As Integer
            Return unitPrice
        End Function
        Public Function GetStartMonth() As String
            Return startMonth
        End Function
        Public Function GetEndMonth() As String
            Return endMonth
        End Function
        Public Sub SetAreaTypes(ByVal areaTypes As String)
            Me.areaTypes = areaTypes
        End Sub
        Public Sub SetPayrollTypeCode(ByVal payrollTypeCode As String)
            Me.payrollTypeCode = payrollTypeCode
        End Sub
        Public Sub SetUnitPrice(ByVal unitPrice As Integer)
            Me.unitPrice = unitPrice
        End Sub
        Public Sub SetStartMonth(ByVal startMonth As String)
            Me.startMonth = startMonth
        End Sub
        Public Sub SetEndMonth(ByVal endMonth As String)
            Me.endMonth = endMonth
        End Sub
        Public Sub SetPayrollTypeName(ByVal payrollTypeName As String)
            Me.payrollTypeName = payrollTypeName
        End Sub
        Public Function GetPayrollTypeName() As String
            Return payrollTypeName
        End Function

        ''' <summary>
        ''' クローンを作成する
        ''' <remarks>
        ''' <para>変更履歴</para>
        ''' <para>------------------------------------------------------------------------</para>
        ''' <para>$Log$</para>
        ''' </remarks>
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' 値型のプロパティはそのままコピー、
        ''' 参照型のプロパティはClone()を呼ぶことでコピー
        ''' </remarks>
        Public Function Clone() As Object Implements ICloneable.Clone
            ' MemberwiseClone is enough for a full copy because every field is either an immutable
            ' String or an Integer, so changing the copy through its setters never affects the
            ' source.
            Clone = MemberwiseClone()
        End Function

        Public Overrides Function ToString() As String
            Dim str As New Text.StringBuilder
            ' For a class deriving directly from Object, MyBase.ToString gives the type's full
            ' name with no line break, so the first label runs straight on after it; the payroll
            ' type name is not written.
            str.Append(MyBase.ToString)
            str.Append("地域区分　　　　　：" & areaTypes & vbCrLf)
            str.Append("人件費割合区分　　：" & payrollTypeCode & vbCrLf)
            str.Append("適用開始年月　　　：" & startMonth & vbCrLf)
            str.Append("適用終了年月　　　：" & endMonth & vbCrLf)
            ' The unit price line has no trailing vbCrLf, so any text appended after this result
            ' continues on the same line.
            str.Append("単位数単価　　　　：" & unitPrice)
            Return str.ToString
        End Function
    End Class
End Namespace
