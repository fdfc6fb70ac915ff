Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO

    ''' <summary>
    ''' 所在地情報の基底クラス(事業所所在地・利用者住所で共通の項目)
    ''' </summary>
    Public MustInherit Class AddressBase
        Implements ICloneable
        ''' <summary>郵便番号</summary>
        Private zipCode As String = String.Empty
        ''' <summary>住所1</summary>
        Private address1 As String = String.Empty
        ''' <summary>住所2</summary>
        Private address2 As String = String.Empty
        ''' <summary>電話番号</summary>
        Private phoneNumber As String = String.Empty

        ''' <summary>郵便番号を返す</summary>
        ''' <returns>郵便番号</returns>
        Public Function GetZipCode() As String
            ' Returns String.Empty, the field's starting value, until SetZipCode is called; the
            ' other three getters work the same way for their own fields.
            Return zipCode
        End Function

        ''' <summary>郵便番号を設定する</summary>
        ''' <param name="zipCode">郵便番号</param>
        Public Sub SetZipCode(ByVal zipCode As String)
            ' Stores the argument as given, with no check on format or length, so a Nothing passed
            ' here is what GetZipCode later returns.
            Me.zipCode = zipCode
        End Sub

        ''' <summary>住所1を返す</summary>
        ''' <returns>住所1</returns>
        Public Function GetAddress1() As String
            Return address1
        End Function

        ''' <summary>住所1を設定する</summary>
        ''' <param name="address1">住所1</param>
        Public Sub SetAddress1(ByVal address1 As String)
            Me.address1 = address1
        End Sub

        ''' <summary>住所2を返す</summary>
        ''' <returns>住所2</returns>
        Public Function GetAddress2() As String
            Return address2
        End Function

        ''' <summary>住所2を設定する</summary>
        ''' <param name="address2">住所2</param>
        Public Sub SetAddress2(ByVal address2 As String)
            Me.address2 = address2
        End Sub

        ''' <summary>電話番号を返す</summary>
        ''' <returns>電話番号</returns>
        Public Function GetPhoneNumber() As String
            Return phoneNumber
        End Function

        ''' <summary>電話番号を設定する</summary>
        ''' <param name="phoneNumber">電話番号</param>
        Public Sub SetPhoneNumber(ByVal phoneNumber As String)
            Me.phoneNumber = phoneNumber
        End Sub

        ''' <summary>クローンを作成する</summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            ' MemberwiseClone copies every field of the runtime type, so cloning a derived address
            ' gives back that derived type. The copy is shallow: both objects share the same four
            ' strings, but strings are immutable, so a setter on the clone leaves the original
            ' unchanged. Any reference field that a subclass adds would be shared by both objects.
            Return Me.MemberwiseClone
        End Function

    End Class
End Namespace
