' Wraps a caller-supplied message in a plain Exception subclass, so callers can catch this case by
' type.
Namespace Ledger.MInsurance.TO

    ''' <summary>被保険者番号不正例外</summary>
    Public Class InvalidInsuranceNoException
        Inherits System.Exception


        ''' <summary>コンストラクタ</summary>
        ''' <param name="message">メッセージ</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

    End Class

End Namespace
