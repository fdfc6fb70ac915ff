Imports System.Data

Namespace Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO

    ''' <summary>
    ''' ユーザ台帳コンバートに関するDBアクセスを行う
    ''' </summary>
    Public Interface IUserLedgerConvertDAO

        ''' <summary>
        ''' ユーザー台帳に登録されている全ユーザー情報を取得する
        ''' </summary>
        Function FindAllUsers(ByVal con As IDbConnection) As IList

    End Interface
End Namespace
