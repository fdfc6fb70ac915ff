' Declares data access for the municipality special-benefit master, whose rows use the same
' Business.Master.TO.CareService type as the care-service master, so one object type flows through
' both. Single-row insert, update and delete run on a caller-owned IDbTransaction, and all lookups
' and counts take an IDbConnection. FindMunicipalityBenefits has three overloads, told apart by
' argument count: none, a date string, or a month with two search-condition objects. Unlike the
' care-service contract, no member here takes an input flag or an optional argument, and there is
' no bulk insert.
Imports Business.Common
Imports Business.ControlMaster.TO
Imports Business.Master.TO

Namespace Business.Master.DAO

    ''' <summary>
    ''' 市町村特別給付対象サービスマスタのインターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IMunicipalityBenefitMasterDAO

        ''' <summary>
        ''' 市町村特別給付対象サービスの登録を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="municipalityBenefit">挿入対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub InsertMunicipalityBenefit(ByRef tx As System.Data.IDbTransaction, ByVal municipalityBenefit As Business.Master.TO.CareService)

        ''' <summary>
        ''' 市町村特別給付対象サービスの更新を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="municipalityBenefit">更新対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub UpdateMunicipalityBenefit(ByRef tx As System.Data.IDbTransaction, ByVal municipalityBenefit As Business.Master.TO.CareService)

        ''' <summary>
        ''' 市町村特別給付対象サービスの削除を行う
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="municipalityBenefit">削除対象のインスタンス</param>
        ''' <remarks></remarks>
        Sub DeleteMunicipalityBenefit(ByRef tx As System.Data.IDbTransaction, ByVal municipalityBenefit As Business.Master.TO.CareService)

        ''' <summary>
        ''' 全件抽出を行う
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <returns>市町村特別給付対象サービス（List)</returns>
        ''' <remarks></remarks>
        Function FindMunicipalityBenefits(ByRef con As System.Data.IDbConnection) As System.Collections.IList


        ''' <summary>
        ''' 対象日付現行における全件抽出を行う
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="yyyymmdd">対象日付</param>
        ''' <returns>市町村特別給付対象サービス（List)</returns>
        ''' <remarks></remarks>
        Function FindMunicipalityBenefits(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String) As System.Collections.IList

        ''' <summary>
        ''' 対象年月で、検索条件つきで検索する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function FindMunicipalityBenefits(ByRef con As System.Data.IDbConnection, ByVal yyyymm As String, ByVal searchCondition As Business.Master.TO.ServiceMasterSearchCondition, ByVal optionSearchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition) As System.Collections.IList


        ''' <summary>
        ''' KEY情報より、市町村特別給付対象サービスの抽出を行う
        ''' </summary>
        ''' <param name="yyyymm">生活年月(対象マスタ取得年月)</param>
        ''' <param name="serviceKindCode">サービス項目コード</param>
        ''' <param name="serviceItemCode">サービス内容コード</param>
        ''' <returns>単一(メモリ上に展開したデータセット1件分)</returns>
        ''' <remarks></remarks>
        Function FindMunicipalityBenefit(ByRef con As System.Data.IDbConnection, ByVal yyyymm As String, _
                                         ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Business.Master.TO.CareService

        ''' <summary>
        ''' オブジェクトを生成しデータを取得する
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="startDate">料金適用開始日</param>
        ''' <returns>保険情報インスタンス</returns>
        ''' <remarks></remarks>
        Function FindByPrimaryKey(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, _
                                ByVal serviceItemCode As String, ByVal startDate As String) As Master.TO.CareService


        ''' <summary>
        ''' The GetCount overloads mirror the first two FindMunicipalityBenefits overloads: no
        ''' filter here and a yyyymmdd string in the next. A count and its list can therefore be
        ''' fetched with the same arguments.
        ''' </summary>
        Function GetCount(ByRef con As System.Data.IDbConnection) As Integer


        ''' <summary>
        ''' Date-scoped count. yyyymmdd is a plain string whose format the signature does not check.
        ''' </summary>
        Function GetCount(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String) As Integer

        ''' <summary>
        ''' 市町村特別給付マスタ情報のリストを保険者区分、事業所番号より取得する。
        ''' </summary>
        ''' <param name="searchCondition"></param>
        ''' <param name="serviceYmm"></param>
        ''' <returns></returns>
        Function FindMunicipalityBenefitInfos(ByRef con As System.Data.IDbConnection, ByVal searchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition, ByVal serviceYmm As String) As System.Collections.IList

        ''' <summary>
        ''' Returns one CareService for a kind code and item code. FindExistingByServiceKind takes
        ''' the same two codes and returns an IList. Neither takes a date, an input flag or
        ''' invoiceSevenMode, unlike the care-service pair.
        ''' </summary>
        Function FindByServiceKind(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String) As Master.TO.CareService

        Function FindExistingByServiceKind(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String) As System.Collections.IList

    End Interface

End Namespace
