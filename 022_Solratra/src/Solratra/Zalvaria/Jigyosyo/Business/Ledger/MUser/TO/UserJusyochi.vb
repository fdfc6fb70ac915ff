Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
''' <summary>
''' A dated record with an insurer number and name. Unlike UserCareState, nothing is looked up from
''' a master; all four values are stored as given.
''' </summary>
Public Class UserJusyochi
    ''' <summary>
    ''' The dates come only from the constructor or the setters. The insurer number and name start
    ''' empty until set.
    ''' </summary>
    Private ninteiStart2Date As String = String.Empty '要介護状態開始日
    Private ninteiEnd2Date As String = String.Empty '要介護状態終了日
    ''' <summary>
    ''' Held as given, with no format check. The name returned by GetHokensyaName is not derived
    ''' from this number.
    ''' </summary>
    Private SSHokensyaCD As String = String.Empty '住所地特例施設所在 保険者番号
    Private hokensyaName As String = String.Empty '保険者名
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="ninteiStart2Date">要介護状態開始日</param>
    ''' <param name="ninteiEnd2Date">要介護状態終了日</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ninteiStart2Date As String, ByVal ninteiEnd2Date As String)
        Me.ninteiStart2Date = ninteiStart2Date
        Me.ninteiEnd2Date = ninteiEnd2Date
    End Sub
    ''' <summary>
    ''' 要介護状態開始日
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNinteiStart2Date() As String
        Return ninteiStart2Date
    End Function
    ''' <summary>
    ''' 要介護状態終了日
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNinteiEnd2Date() As String
        Return ninteiEnd2Date
    End Function
    ''' <summary>
    ''' 住所地特例施設所在 保険者番号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSSHokensyaCD() As String
        Return SSHokensyaCD
    End Function
    ''' <summary>
    ''' 保険者名
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHokensyaName() As String
        Return hokensyaName
    End Function
    ''' <summary>
    ''' 要介護状態開始日
    ''' </summary>
    ''' <param name="ninteiStart2Date">要介護状態開始日</param>
    ''' <remarks></remarks>
    Public Sub SetNinteiStart2Date(ByVal ninteiStart2Date As String)
        Me.ninteiStart2Date = ninteiStart2Date
    End Sub
    ''' <summary>
    ''' 要介護状態終了日
    ''' </summary>
    ''' <param name="ninteiEnd2Date">要介護状態終了日</param>
    ''' <remarks></remarks>
    Public Sub SetNinteiEnd2Date(ByVal ninteiEnd2Date As String)
        Me.ninteiEnd2Date = ninteiEnd2Date
    End Sub
    ''' <summary>
    ''' 住所地特例施設所在 保険者番号
    ''' </summary>
    ''' <param name="SSHokensyaCD">住所地特例施設所在 保険者番号</param>
    ''' <remarks></remarks>
    Public Sub SetSSHokensyaCD(ByVal SSHokensyaCD As String)
        Me.SSHokensyaCD = SSHokensyaCD
    End Sub
    ''' <summary>
    ''' 保険者名
    ''' </summary>
    ''' <param name="hokensyaName">住所地特例施設所在保険者名</param>
    ''' <remarks></remarks>
    Public Sub SetHokensyaName(ByVal hokensyaName As String)
        Me.hokensyaName = hokensyaName
    End Sub

End Class
End Namespace
