Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

Namespace DAO

    ''' <summary>
    ''' 再審査申立（T3SAI01 再審査申立情報）へのアクセス機能を提供します。
    ''' Writes take the caller's IDbTransaction and reads an IDbConnection, as in IOfficeLedgerDAO.
    ''' </summary>
    Public Interface IReexaminationDAO

        ''' <summary>
        ''' 再審査申立を登録します。同じ申立（事業所、サービス年月、請求用年月内通番、保険者、
        ''' 被保険者、サービス種類・項目）がある場合はDAOException。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="reexamination">再審査申立</param>
        Sub InsertReexamination(ByRef tx As IDbTransaction, ByVal reexamination As ReexaminationRequest)

        ''' <summary>
        ''' 再審査申立を削除します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="reexamination">再審査申立</param>
        Sub DeleteReexamination(ByRef tx As IDbTransaction, ByVal reexamination As ReexaminationRequest)

        ''' <summary>
        ''' 事業所の未送信の請求年度（T3INF01、業務コード71B1、請求年月999999）に属する再審査申立を
        ''' サービス年月順に取得します。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <returns>再審査申立（ReexaminationRequest）のリスト</returns>
        Function FindUntransmissionReexaminations(ByRef con As IDbConnection, ByVal officeNo As String) As IList

        ''' <summary>
        ''' 増減単位数通知の明細に当たる請求明細（T3MEI01）のサービス単位数の合計を返します。
        ''' 審査年月に送信した請求年度の明細だけを数えます。ない場合は0。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="detail">増減単位数通知の明細（事業所、審査年月、保険者、被保険者、サービス年月、種類・項目）</param>
        ''' <returns>請求単位数</returns>
        Function FindClaimUnitage(ByRef con As IDbConnection, ByVal detail As UnitageNotificationDetail) As Long

    End Interface

End Namespace
