' Declares data access for the special medical-care rate master, whose rows are MedicalCare
' objects. Single and bulk inserts, update and delete run on a caller-owned IDbTransaction, while
' lookups by kind, month or primary key run on an IDbConnection.
Imports Business.Common
Imports Business.ControlMaster.TO


Namespace Business.Master.DAO

    ''' <summary>
    '''  特定診療費サービス料金マスタのインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IMedicalCareMasterDAO

        Sub InsertMedicalCare(ByRef tx As System.Data.IDbTransaction, ByVal medicalCare As Business.Master.TO.MedicalCare)
        ''' <summary>
        ''' Bulk insert of a non-generic IList with a ServiceLoadResult, on the caller's
        ''' transaction. It returns an Integer and, unlike InsertCareServices, takes no date string.
        ''' </summary>
        Function InsertMedicalCares(ByRef tx As System.Data.IDbTransaction, ByVal medicalCares As System.Collections.IList, _
                                    ByVal loadResult As Business.Master.TO.ServiceLoadResult) As Integer
        ''' <summary>
        '''特定診療費を更新する。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="medicalCare">更新対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub UpdateMedicalCare(ByRef tx As System.Data.IDbTransaction, ByVal medicalCare As Business.Master.TO.MedicalCare)

        ''' <summary>
        ''' 特定診療費の削除を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="medicalCare">削除対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub DeleteMedicalCare(ByRef tx As System.Data.IDbTransaction, ByVal medicalCare As Business.Master.TO.MedicalCare)
        ''' <summary>
        ''' Returns an Integer, whereas ICareServiceMasterDAO.DeleteAllCareServices is a Sub with no
        ''' result.
        ''' </summary>
        Function DeleteAllMedicalCares(ByRef tx As System.Data.IDbTransaction) As Integer

        ''' <summary>
        ''' This finder filters by kind code only, while FindByMedicalCares below adds yyyymm. The
        ''' two differ by name rather than by overloading.
        ''' </summary>
        Function FindAllMedicalCares(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String) As System.Collections.IList
        Function FindByMedicalCares(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal yyyymm As String) As System.Collections.IList
        ''' <summary>
        ''' キー項目から、該当のデータを抽出する
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="startDate"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function FindByPrimaryKey(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As Master.TO.MedicalCare

        ''' <summary>
        ''' 全件数を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetCount(ByRef con As System.Data.IDbConnection) As Integer

        ''' <summary>
        ''' キー情報より、特定診療費のデータの抽出を行う
        ''' </summary>
        ''' <returns>単一データ（該当なしの場合、Nothingを返す）</returns>
        ''' <remarks></remarks>
        Function FindByMedicalCare(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceMonth As String) As Business.Master.TO.MedicalCare

    End Interface

End Namespace
