''' <summary>
''' 事業者指定番号マスタのAccessインターフェース
''' </summary>
Public Interface IIdentificationNoMasterDAO
    ''' <summary>
    ''' Takes only an open connection, no filter, and returns an untyped list.
    ''' </summary>
    Function FindAllIdentificationNo(ByRef con As System.Data.IDbConnection) As System.Collections.IList
End Interface
