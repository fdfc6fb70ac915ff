' Declares the contract for a user's address-location entries, implemented by
' UserJusyochiInfoList: whole-entry add, replace and remove, the full list, and two month queries,
' one yielding a single entry and one yielding every matching entry.
Imports System.Collections.Generic

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
    ''' <summary>
    ''' 住所地情報リストインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Interface IUserJusyochiInfoList

        Sub AddUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)
        Sub ModifyUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)
        Sub RemoveUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)
        Function GetAllUserJusyochiInfos() As IList
        Function GetuserJusyochiInfo(ByVal yyyymm As String) As UserJusyochi

        Function GetUserJusyochiInfoList(ByVal yyyymm As String) As IList

    End Interface
End Namespace
