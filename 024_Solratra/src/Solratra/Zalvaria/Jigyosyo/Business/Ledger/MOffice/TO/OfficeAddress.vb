Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

    ''' <summary>
    ''' 所在地情報
    ''' </summary>
    Public Class OfficeAddress
        Inherits Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO.AddressBase

        ''' <summary>FAX番号</summary>
        Private faxNumber As String = String.Empty

        ''' <summary>FAX番号を返す</summary>
        ''' <returns>FAX番号</returns>
        Public Function GetFaxNumber() As String
            Return faxNumber
        End Function

        ''' <summary>FAX番号を設定する</summary>
        ''' <param name="faxNumber">FAX番号</param>
        Public Sub SetFaxNumber(ByVal faxNumber As String)
            ' Stored as given. Nothing is accepted and is then returned by GetFaxNumber.
            Me.faxNumber = faxNumber
        End Sub

        ''' <summary>状態をStringで返す</summary>
        ''' <returns>状態を表すString</returns>
        Public Overloads Function ToString() As String
            ' Returns the AddressBase fields followed by the fax line. Office.ToString prints this
            ' for the address section.
            Return "郵便番号：" & GetZipCode() & vbCrLf & _
                   "住所1：" & GetAddress1() & vbCrLf & _
                   "住所2：" & GetAddress2() & vbCrLf & _
                   "電話番号：" & GetPhoneNumber() & vbCrLf & _
                   "FAX番号：" & faxNumber & vbCrLf
        End Function


    End Class
End Namespace
