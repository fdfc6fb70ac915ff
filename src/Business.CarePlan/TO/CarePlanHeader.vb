Namespace [TO]

    ''' <summary>
    ''' ケアプラン目標達成情報の頭紙（事業所、保険者）
    ''' </summary>
    Public Class CarePlanHeader

        ''' <summary>
        ''' All three fields start as empty strings, so the getters never return Nothing unless a
        ''' setter was given Nothing.
        ''' </summary>
        Private officeNo As String = String.Empty            '事業所番号
        Private officeName As String = String.Empty          '事業所名称
        Private insuranceAssociationName As String = String.Empty    '保険者名

        Public Function GetOfficeNo() As String
            Return officeNo
        End Function

        Public Function GetOfficeName() As String
            Return officeName
        End Function

        ''' <summary>
        ''' Holds the insurer's name only; the header has no field for the insurer number.
        ''' </summary>
        Public Function GetInsuranceAssociationName() As String
            Return insuranceAssociationName
        End Function

        ''' <summary>
        ''' Each setter stores its value as given, without trimming, length or format checks; the
        ''' last call wins.
        ''' </summary>
        Public Sub SetOfficeNo(ByVal officeNo As String)
            Me.officeNo = officeNo
        End Sub

        Public Sub SetOfficeName(ByVal officeName As String)
            Me.officeName = officeName
        End Sub

        Public Sub SetInsuranceAssociationName(ByVal insuranceAssociationName As String)
            Me.insuranceAssociationName = insuranceAssociationName
        End Sub

    End Class

End Namespace
