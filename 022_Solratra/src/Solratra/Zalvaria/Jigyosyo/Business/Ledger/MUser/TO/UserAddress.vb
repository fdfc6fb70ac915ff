' Extends the shared address base with a second user phone number, which starts empty and is
' stored exactly as set.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO
Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Public Class UserAddress : Inherits AddressBase

    '利用者電話番号２
    Private phoneNumber2 As String = String.Empty
    Public Sub New()
    End Sub
    ''' <summary>
    ''' 電話番号２
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPhoneNumber2() As String
        Return phoneNumber2
    End Function
    ''' <summary>
    ''' 電話番号２
    ''' </summary>
    ''' <param name="phoneNumber">電話番号２</param>
    ''' <remarks></remarks>
    Public Sub SetPhoneNumber2(ByVal phoneNumber As String)
        ' No format check; any string, including Nothing, is kept.
        Me.phoneNumber2 = phoneNumber
    End Sub
End Class
End Namespace
