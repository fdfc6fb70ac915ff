''' <summary>
''' Declares the data-access contract for claim-year records. Writes take an IDbTransaction so that
''' the caller controls commit and rollback, while lookups take only an IDbConnection. Single
''' lookups are keyed by code, service month and office, and several list queries have an overload
''' that also takes a User. List results come back as untyped IList, so callers must cast each
''' element. The user-deletion members pair a finder for deleted users with two
''' DeleteBusinessDataByUserid overloads, one returning an ArrayList and one accepting an ArrayList
''' to delete.
''' </summary>
Public Interface IClaimYearDAO

    '/**
    ' * ClaimYearを新規登録します。
    ' * @param tx DBトランザクションオブジェクト
    ' * @param claimYear ClaimYear TO オブジェクト
    ' */
    Sub InsertClaimYear(ByRef tx As IDbTransaction, ByVal claimYear As [TO].ClaimYear)

    ''' <summary>
    ''' Updates and deletes take the caller's transaction, so several changes can be committed or
    ''' rolled back together.
    ''' </summary>
    Sub UpdateClaimYear(ByRef tx As IDbTransaction, ByVal claimYear As [TO].ClaimYear)
    ''' <summary>
    ''' The list is an untyped IList, so its element type is not checked at compile time.
    ''' </summary>
    Sub UpdateClaimYears(ByRef tx As IDbTransaction, ByVal claimYears As System.Collections.IList)
    Sub DeleteClaimYear(ByRef tx As IDbTransaction, ByVal claimYear As [TO].ClaimYear)

    '/**
    ' * 未送信の指定されたCodeの請求データを取得します。
    ' * @param con DB接続オブジェクト
    ' * @param code 検索するcode
    ' * @return 請求処理年度月オブジェクト
    ' */
    Function FindByUntransmissionClaimYear(ByRef con As IDbConnection, ByVal code As String, ByVal serviceYmm As String, ByVal office As Ledger.MOffice.[TO].Office) As [TO].ClaimYear

    '/**
    ' * 未送信の請求データのリストを取得します。
    ' * @param con DB接続オブジェクト
    ' * @return 請求処理年度月オブジェクトリスト
    ' */
    Function FindByUntransmissionClaimYears(ByRef con As IDbConnection, ByVal office As Ledger.MOffice.[TO].Office, ByVal code As String) As System.Collections.IList

    ''' <summary>
    ''' This overload puts a Boolean flag between office and code, and the single-record finder
    ''' orders its parameters differently, so check argument positions when calling.
    ''' </summary>
    Function FindByUntransmissionClaimYears(ByRef con As IDbConnection, ByVal office As Ledger.MOffice.[TO].Office, ByVal flag As Boolean, ByVal code As String) As System.Collections.IList
    ''' <summary>
    ''' This overload takes no office or code argument at all.
    ''' </summary>
    Function FindByUntransmissionClaimYears(ByRef con As IDbConnection) As System.Collections.IList
    Function FindByTransmissionClaimYears(ByRef con As IDbConnection, ByVal office As Ledger.MOffice.[TO].Office) As System.Collections.IList

    ''' <summary>
    ''' Uses the same code, service month and office keys as FindByUntransmissionClaimYear but
    ''' returns an Integer instead of a record.
    ''' </summary>
    Function FindByMaxInvoiceYmmSeqNo(ByRef con As IDbConnection, ByVal code As String, ByVal serviceYmm As String, ByVal office As Ledger.MOffice.[TO].Office) As Integer

    ''' <summary>
    ''' This finder, and the two after the next line, each have an overload that takes a User as
    ''' well as the claim year.
    ''' </summary>
    Function FindByClaimYearInvoiceBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As [TO].ClaimYear) As System.Collections.IList
    Function FindByClaimYearInvoiceBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As [TO].ClaimYear, ByVal user As Ledger.MUser.[TO].User) As System.Collections.IList

    Function FindByClaimYearInvoiceSevenInfoList(ByRef con As IDbConnection, ByVal claimYear As [TO].ClaimYear) As System.Collections.IList
    ''' <summary>
    ''' It has exactly the same parameters as FindByClaimYearInvoiceSevenInfoList, so it needs its
    ''' own name because VB cannot overload on identical signatures.
    ''' </summary>
    Function FindByClaimYearInvoiceSevenInfoList2(ByRef con As IDbConnection, ByVal claimYear As [TO].ClaimYear) As System.Collections.IList
    Function FindByClaimYearInvoiceSevenInfoList(ByRef con As IDbConnection, ByVal claimYear As [TO].ClaimYear, ByVal user As Ledger.MUser.[TO].User) As System.Collections.IList
    Function FindByUntransmissionBenefitBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As [TO].ClaimYear) As System.Collections.IList
    Function FindByUntransmissionBenefitBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As [TO].ClaimYear, ByVal user As Ledger.MUser.[TO].User) As System.Collections.IList
    ''' <summary>
    ''' Each IsUnnecessary check reads through a connection without a transaction, and only the
    ''' invoice check also takes a style number.
    ''' </summary>
    Function IsUnnecessaryInvoice(ByRef con As IDbConnection, ByVal claim As [TO].ClaimYear, ByVal styleNo As String) As Boolean
    Function IsUnnecessaryBenefit(ByRef con As IDbConnection, ByVal claim As [TO].ClaimYear) As Boolean
    Function IsUnnecessaryReexamination(ByRef con As IDbConnection, ByVal claim As [TO].ClaimYear) As Boolean
    Function FindCreationResult(ByRef con As IDbConnection, ByVal claimYear As [TO].ClaimYear) As System.Collections.IList

    'ユーザ削除

    '/**
    ' * 削除されたユーザーのリストを取得します。
    ' * @param con DB接続オブジェクト
    ' */
    Function FindDeletedUser(ByRef con As IDbConnection) As System.Collections.IList

    '/**
    ' * ユーザーに紐付くデータを削除します。
    ' * @param tx DBトランザクションオブジェクト
    ' * @param user User TO オブジェクト
    ' */
    Function DeleteBusinessDataByUserid(ByRef tx As IDbTransaction, ByVal user As Ledger.MUser.[TO].User) As System.Collections.ArrayList

    '/**
    ' * 削除リストに含まれるデータを削除します。
    ' * @param tx DBトランザクションオブジェクト
    ' * @param deleteList 削除リスト
    ' */
    Sub DeleteBusinessDataByUserid(ByRef tx As IDbTransaction, ByVal deleteList As System.Collections.ArrayList)

End Interface
