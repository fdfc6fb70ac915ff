Imports System.Data

Namespace Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO

    ''' <summary>
    ''' 事業所台帳コンバートに関するDBアクセスを行う
    ''' </summary>
    Public Interface IOfficeLedgerConvertDAO

        ''' <summary>
        ''' 事業所台帳テーブルに登録されているすべての事業所台帳テーブルを返す
        ''' </summary>
        Function FindAllOffices(ByVal con As IDbConnection) As IList

    End Interface
End Namespace
