Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

''' <summary>
''' 請求書基本情報の公費クラス（法別番号、負担者番号、受給者番号、給付率、本人負担額）
''' </summary>
''' <remarks>項目は給付管理の公費（InvoicePublicExpense）と同じなので、それを継承する。</remarks>
Public Class BasicPublicExpense
    Inherits InvoicePublicExpense

    ''' <summary>公費１の位置</summary>
    Public Const SEQ1 As Short = 1
    ''' <summary>公費２の位置</summary>
    Public Const SEQ2 As Short = 2
    ''' <summary>公費３の位置</summary>
    Public Const SEQ3 As Short = 3

    ''' <summary>
    ''' Hands all five values unchanged to the InvoicePublicExpense constructor. This class adds
    ''' only the SEQ1 to SEQ3 position constants, whose values 1 to 3 line up with the 1-based
    ''' public expense numbers used by DetailInfo and BasicInfo.GetLawNo.
    ''' </summary>
    Public Sub New(ByVal lawNo As String, ByVal defrayerNo As String, ByVal beneficiaryNo As String, ByVal benefitRate As Short, ByVal ownBurdenAmount As Integer)
        MyBase.New(lawNo, defrayerNo, beneficiaryNo, benefitRate, ownBurdenAmount)
    End Sub

End Class
