Imports System.Data

Namespace Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO

    ''' <summary>
    ''' 保険者台帳コンバートに関するDBアクセスを行う
    ''' </summary>
    Public Interface IInsuranceLedgerConvertDAO

        ''' <summary>
        ''' 保険者台帳に登録されている保険者の保険者テーブルを取得する
        ''' </summary>
        Function FindAllInsurances(ByVal con As IDbConnection) As IList

    End Interface
End Namespace
