' Declares the contract for a user's collection of care-level certification periods. Entries are
' added, replaced and removed as whole objects. Callers read them back all at once, per month, by
' start date, or as the single entry that applies at the start or end of a month; the end-of-month
' form can also take a form style number.
Imports System.Collections.Generic

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    ''' <summary>
    ''' 要介護認定期間情報リストインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Interface IUserCareStateList

        ''' <summary>
        ''' The mutators receive only the entry, so an implementation must build any lookup key from
        ''' the entry's own fields.
        ''' </summary>
        Sub AddUserCareState(ByVal userCareState As UserCareState)
        Sub ModifyUserCareState(ByVal userCareState As UserCareState)
        Sub RemoveUserCareState(ByVal userCareState As UserCareState)
        Function GetAllUserCareStates() As IList
        Function GetUserCareStates(ByVal yyyymm As String) As IList
        Function GetUserCareState(ByVal startDate As String) As UserCareState
        ''' <summary>
        ''' 月末時点での要介護度を返却します。no_8_form(要支援)の抽出に使用します
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetUserCareStateByEndOfMonth(ByVal yyyymm As String) As UserCareState
        ''' <summary>
        '''  月末時点での要介護度を返却します。ただし該当の帳票に表示しているサービスの要介護度を優先して返却します。
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <param name="styleNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetUserCareStateByEndOfMonth(ByVal yyyymm As String, ByVal styleNo As String) As UserCareState
        ''' <summary>
        ''' 月初時点の要介護度を返却します。no_2～6_formの帳票の抽出に使用します。
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetUserCareStateByStartOfMonth(ByVal yyyymm As String) As UserCareState

    End Interface

End Namespace
