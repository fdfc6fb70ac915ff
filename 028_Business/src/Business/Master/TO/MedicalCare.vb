' Adds two medical-care codes, a kind code and an item code, to the inherited service record. Each
' is kept in its own field that starts empty and is read and written through a plain getter and
' setter. ToString adds both codes as labelled lines after the base class text.
Imports System.Text

Namespace Business.Master.TO
Public Class MedicalCare
    Inherits Service

    Private ServiceKindCode As String = String.Empty

    '複数画面の状態値が交互に入ってしまった為プロパティを個別定義に変更
    '初期化
    Private medicalCareKindCode As String = String.Empty
    Private medicalCareItemCode As String = String.Empty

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

    ''' <summary>
    ''' If a setter was given Nothing, the + joins still work, because String.Concat treats Nothing
    ''' as an empty string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buffer As New StringBuilder
        buffer.Append(MyBase.ToString)
        buffer.Append("介護特定診療区分コード：" + Me.medicalCareKindCode + ControlChars.NewLine)
        buffer.Append("介護特定診療項目コード：" + Me.medicalCareItemCode + ControlChars.NewLine)

        Return buffer.ToString

    End Function
End Class
End Namespace
