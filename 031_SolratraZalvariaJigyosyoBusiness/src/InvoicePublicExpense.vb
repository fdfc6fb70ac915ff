' Carries one public-expense entry: law number, defrayer number, beneficiary number, benefit rate
' and own-burden amount, all fixed by the constructor. Only the own-burden amount can change
' afterwards, through SetOwnBurdenAmount. Clone returns a MemberwiseClone, so the burden can be
' altered on a copy without touching the original.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

''' <summary>
''' 受給者・負担者公費意見書発行リストクラス
''' </summary>
Public Class InvoicePublicExpense
       Implements ICloneable
       Private lawNo As String = ""
       Private defrayerNo As String = ""
       Private beneficiaryNo As String = ""
       Private benefitRate As Short = 0

       Private ownBurdenAmount As Integer = 0

       ''' <summary>
       ''' Stores every argument as given, without checks. A Nothing string passed here replaces the
       ''' empty-string default, and its getter then returns Nothing.
       ''' </summary>
       Public Sub New(ByVal lawNo As String, ByVal defrayerNo As String, ByVal beneficiaryNo As String, ByVal benefitRate As Short, ByVal ownBurdenAmount As Integer)
           Me.lawNo = lawNo
           Me.defrayerNo = defrayerNo
           Me.beneficiaryNo = beneficiaryNo
           Me.benefitRate = benefitRate
           Me.ownBurdenAmount = ownBurdenAmount

       End Sub

       ''' <summary>
       ''' 負担額を設定する
       ''' </summary>
       ''' <param name="ownBurdenAmount">負担額</param>
       ''' <remarks></remarks>
       Public Sub SetOwnBurdenAmount(ByVal ownBurdenAmount As Integer)
           ' The only mutator; the other four values keep their constructor values for the life of
           ' the object.
           Me.ownBurdenAmount = ownBurdenAmount
       End Sub

       ''' <summary>
       ''' 法別番号を返す
       ''' </summary>
       ''' <returns>法別番号</returns>
       ''' <remarks></remarks>
       Public Function GetLawNo() As String
           Return lawNo
       End Function
       Public Function GetDefrayerNo() As String
           Return defrayerNo
       End Function
       Public Function GetBeneficiaryNo() As String
           Return beneficiaryNo
       End Function
       Public Function GetBenefitRate() As Short
           Return benefitRate
       End Function
       Public Function GetOwnBurdenAmount() As Integer
           Return ownBurdenAmount
       End Function

       Public Function Clone() As Object Implements System.ICloneable.Clone
           Return Me.MemberwiseClone()
       End Function


   End Class
