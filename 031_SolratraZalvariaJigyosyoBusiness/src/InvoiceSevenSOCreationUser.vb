' Wraps a clone of a User for invoice creation and exposes its insured number, insurance number
' and name. It also keeps a care-state period, an insurer number and a sequence number alongside
' the user. The constructor clones the User it is given, and SetCareStateCode replaces the
' UserCareState as a whole instead of editing it.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Public Class InvoiceSevenSOCreationUser

    Private user As New User
    Private serviceMonth As String = ""
    Private careState As UserCareState = Nothing
    Private hokensyaNo As String = ""
    ''' <summary>
    ''' Unlike the other invoice classes in this document, seqNo is held as a String here.
    ''' </summary>
    Private seqNo As String = ""

    Public Sub New(ByVal user As User)
        'Userをコピーして持つ
        Me.user = user.Clone()
        ' Starting with an all-empty care state lets the care-state getters return empty values
        ' before SetCareStateCode is called, instead of failing on Nothing.
        careState = New UserCareState("", "", "")
    End Sub

    Public Function GetUser() As User
        Return user
    End Function

    Public Function GetInsuredNo() As String
        Return user.GetInsuredNo()
    End Function

    Public Function GetInsuranceNo() As String
        Return user.GetInsuranceNo()
    End Function

    Public Function GetName() As String
        Return user.GetName()
    End Function

    Public Function GetCareStateKaindCode() As String
        Return careState.GetCareStateCode()
    End Function

    Public Sub SetCareStateCode(ByVal startDate As String, ByVal endDate As String, ByVal careStateCode As String)
        If careState IsNot Nothing Then
            careState = Nothing
        End If
        careState = New UserCareState(startDate, endDate, careStateCode)
    End Sub

    Public Function GetCareStateKaindName() As String
        Return careState.GetCareStateName()
    End Function

    Public Function GetUserInsuranceStartYmd() As String
        Return careState.GetStartDate()
    End Function

    Public Function GetUserInsuranceEndYmd() As String
        Return careState.GetEndDate()
    End Function

    Public Function GetHokensyaNo() As String
        Return hokensyaNo
    End Function

    Public Sub SetHokensyaNo(ByVal hokensyaNo As String)
        Me.hokensyaNo = hokensyaNo
    End Sub

    Public Function GetSeqNo() As String
        Return seqNo
    End Function

    Public Sub SetSeqNo(ByVal seqNo As String)
        Me.seqNo = seqNo
    End Sub
End Class
