Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
''' <summary>
''' One care state period. The code is resolved against the master once, at construction.
''' </summary>
Public Class UserCareState
    Private startDate As String = String.Empty '要介護状態開始日
    Private endDate As String = String.Empty '要介護状態終了日
    Private careState As CodeName '要介護状態
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="startDate">要介護状態開始日</param>
    ''' <param name="endDate">要介護状態終了日</param>
    ''' <param name="careStateCode">要介護状態コード</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal startDate As String, ByVal endDate As String, ByVal careStateCode As String)
        Me.startDate = startDate
        Me.endDate = endDate
        ' The master is queried with the start date passed here, and the result is not refreshed
        ' afterwards.
        SetCareState(careStateCode, startDate)
    End Sub
    ''' <summary>
    ''' 要介護状態開始日
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetStartDate() As String
        Return startDate
    End Function
    ''' <summary>
    ''' 要介護状態終了日
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEndDate() As String
        Return endDate
    End Function
    ''' <summary>
    ''' 要介護状態コード
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCareStateCode() As String
        ' When the master found nothing, both the code and name getters return an empty string
        ' rather than throwing.
        Return If(careState IsNot Nothing, careState.GetCode(), "")
    End Function
    ''' <summary>
    ''' 要介護状態名称
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCareStateName() As String
        Return If(careState IsNot Nothing, careState.GetName(), "")
    End Function
    ''' <summary>
    ''' 要介護状態開始日
    ''' </summary>
    ''' <param name="startDate">要介護状態開始日</param>
    ''' <remarks></remarks>
    Public Sub SetStartDate(ByVal startDate As String)
        ' Changing the start date does not re-read the care state from the master. It also does
        ' not re-key an entry already held in UserCareStateList, which keeps the old start date as
        ' its key.
        Me.startDate = startDate
    End Sub
    ''' <summary>
    ''' 要介護状態終了日
    ''' </summary>
    ''' <param name="endDate">要介護状態終了日</param>
    ''' <remarks></remarks>
    Public Sub SetEndDate(ByVal endDate As String)
        Me.endDate = endDate
    End Sub
    ''' <summary>
    ''' 要介護状態
    ''' </summary>
    ''' <param name="careStateCode">要介護状態コード</param>
    ''' <param name="startDate">要介護状態開始日</param>
    ''' <remarks></remarks>
    Private Sub SetCareState(ByVal careStateCode As String, ByVal startDate As String)
        Dim master As CodeNameMaster = CodeNameMaster.GetInstance()
        Me.careState = master.GetCareState(careStateCode, startDate)
    End Sub
End Class
End Namespace
