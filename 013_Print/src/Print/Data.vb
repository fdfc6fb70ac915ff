' Gets identification number information for a style number and service month by calling
' IdentificationNoMaster.GetInstance directly.
Namespace Print
    Public Class Data

        ''' <summary>
        ''' スタイル番号から識別番号情報を取得します
        ''' </summary>
        ''' <param name="styleNo"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As Business.ControlMaster.TO.IdentificationNo
            Return Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, yyyymm)
        End Function

    End Class
End Namespace
