' Holds a cloned user plus a care-state kind code, remarks and a care manager number for invoice
' creation. The kind code gets its value in one of three ways: set directly, mapped from a
' care-state code by mode, or overwritten as a side effect of GetCareState. GetCareStateKaindName
' then looks that code up in one of two CodeNameMaster lists chosen by mode. Call order matters,
' because GetCareState replaces whatever kind code an earlier call stored.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Public Class InvoiceSevenCreationUser
    ''' <summary>
    ''' The constructor replaces this default User with a clone of its argument.
    ''' </summary>
    Private user As New User
    Private careStateKaindCode As String = ""
    Private recapitulation As String = ""
    Private chargeCareManagerNumber As String = ""


    Public Sub New(ByVal user As User)
        Me.user = user.Clone
    End Sub
    Public Function GetUser() As User
        Return user
    End Function
    Public Function GetInsuredNo() As String
        Return user.GetInsuredNo
    End Function
    Public Function GetInsuranceNo() As String
        Return user.GetInsuranceNo
    End Function
    Public Function GetName() As String
        Return user.GetName
    End Function
    Public Function GetCareStateKaindCode() As String
        Return careStateKaindCode
    End Function
    ''' <summary>
    ''' 要介護状態区分コードから要介護状態区分名を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCareStateKaindName(ByVal mode As Integer) As String
        Dim careStateKaind As IList = Nothing
        ' Mode 0 picks the GetCareStateKaind list; any other value picks GetCareStateKaind2.
        If mode = 0 Then
            careStateKaind = ControlMaster.CodeNameMaster.GetInstance.GetCareStateKaind
        Else
            careStateKaind = ControlMaster.CodeNameMaster.GetInstance.GetCareStateKaind2
        End If
        ' A linear scan that returns the name of the first entry whose code equals the stored kind
        ' code. With no match, including an empty code, the result is String.Empty.
        For Each codeName As ControlMaster.TO.CodeName In careStateKaind
            If codeName.GetCode.Equals(careStateKaindCode) Then
                Return codeName.GetName
            End If
        Next

        Return String.Empty
    End Function
    ''' <summary>
    ''' 要介護状態区分を求める
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCareState(ByVal mode As Integer) As String
        Dim careStateKaind As IList = Nothing
        If mode = 0 Then
            careStateKaind = ControlMaster.CodeNameMaster.GetInstance.GetFrom1804CareStates
            ' Overwrites the stored kind code as a side effect, so a later GetCareStateKaindCode
            ' or GetCareStateKaindName sees this fixed code, not one set earlier.
            careStateKaindCode = "B004"
        Else
            careStateKaind = ControlMaster.CodeNameMaster.GetInstance.GetFrom2104CareStates
            careStateKaindCode = "B006"
        End If
        For Each codeName As ControlMaster.TO.CodeName In careStateKaind
            If codeName.GetCode.Equals(careStateKaindCode) Then
                Return codeName.GetName
            End If
        Next

        Return String.Empty
    End Function

    ''' <summary>
    ''' 担当介護支援専門員番号を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetChargeCareManagerNumber() As String
        Return chargeCareManagerNumber
    End Function

    Public Function GetRecapitulation() As String
        Return recapitulation
    End Function
    ''' <summary>
    ''' 担当介護支援専門員番号をセットする
    ''' </summary>
    ''' <param name="chargeCareManagerNumber"></param>
    ''' <remarks></remarks>
    Public Sub SetChargeCareManagerNumber(ByVal chargeCareManagerNumber As String)
        Me.chargeCareManagerNumber = chargeCareManagerNumber
    End Sub

    Public Sub SetRecapitulation(ByVal recapitulation As String)
        Me.recapitulation = recapitulation
    End Sub
    ''' <summary>
    ''' 要介護状態区分コードをセットする
    ''' </summary>
    ''' <param name="careStateKaindCode"></param>
    ''' <remarks></remarks>
    Public Sub SetCareStateKaindCode(ByVal careStateKaindCode As String)
        Me.careStateKaindCode = careStateKaindCode
    End Sub
    ''' <summary>
    ''' 要介護状態区分コードに要介護状態区分を変換する
    ''' </summary>
    ''' <param name="careStateCode"></param>
    ''' <remarks></remarks>
    Public Sub SetCareStateCodeToCareStateKaindCode(ByVal careStateCode As String, ByVal mode As Integer)

        ' Mode 0 maps "11" to "1", "21"/"22" to "2" and "23" to "25" to "3". Other modes map
        ' "21"/"22" to "1" and "23" to "25" to "2", so "11" becomes "" there. Any unlisted code,
        ' including Nothing, clears the kind code to "".
        If mode = 0 Then
            Select Case careStateCode
                Case "11"
                    '次回要支援認定期間特例フラグ 独自要支援１
                    careStateKaindCode = "1"
                Case "21", "22"
                    careStateKaindCode = "2"
                Case "23", "24", "25"
                    careStateKaindCode = "3"
                Case Else
                    careStateKaindCode = ""
            End Select
        Else
            Select Case careStateCode
                Case "21", "22"
                    careStateKaindCode = "1"
                Case "23", "24", "25"
                    careStateKaindCode = "2"
                Case Else
                    careStateKaindCode = ""
            End Select
        End If
    End Sub
End Class
