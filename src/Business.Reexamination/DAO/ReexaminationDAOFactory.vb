Namespace DAO

    ''' <summary>
    ''' 再審査申立のDAOのインスタンスを生成する
    ''' </summary>
    Public Class ReexaminationDAOFactory

        ''' <summary>
        ''' Callers see only IReexaminationDAO, so ReexaminationDAO can change without touching them.
        ''' </summary>
        Public Shared Function GetReexaminationDAO() As IReexaminationDAO
            Return ReexaminationDAO.GetInstance()
        End Function

    End Class

End Namespace
