' Extends Service with a medical care kind code and item code, both strings initialised to
' String.Empty and set through plain setters. ToString adds the two codes after the Service text.
' Unlike CareService, this class does not implement ICloneable.
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    ''' <summary>
    ''' 指定された事業所が提供している医療系サービスを表すTOクラス.
    ''' 
    ''' <remarks>
    ''' <para>変更履歴</para>
    ''' <para>------------------------------------------------------------------------</para>
    ''' <para>$Log$</para>
    ''' </remarks>
    ''' </summary>
    Public Class MedicalCare
        Inherits Service

        Private ServiceKindCode As String
        Private medicalCareKindCode As String
        Private medicalCareItemCode As String

        Public Sub New()
            ServiceKindCode = String.Empty
            medicalCareKindCode = String.Empty
            medicalCareItemCode = String.Empty
        End Sub

        Public Function GetMedicalCareKindCode() As String
            Return medicalCareKindCode
        End Function

        Public Function GetMedicalCareItemCode() As String
            Return medicalCareItemCode
        End Function

        Public Sub SetMedicalCareKindCode(ByVal medicalCareKindCode As String)
            Me.medicalCareKindCode = medicalCareKindCode
        End Sub

        Public Sub SetMedicalCareItemCode(ByVal medicalCareItemCode As String)
            Me.medicalCareItemCode = medicalCareItemCode
        End Sub

        Public Overrides Function ToString() As String

            Dim sb As New StringBuilder

            sb.Append(MyBase.ToString)
            ' Each code ends with vbCrLf, so the two appear on separate lines after the base text.
            sb.Append("介護特定診療区分コード：" & medicalCareKindCode & vbCrLf)
            sb.Append("介護特定診療項目コード：" & medicalCareItemCode & vbCrLf)
            Return sb.ToString

        End Function

    End Class

End Namespace
