' Declares the contract for loading a service master CSV into a list, summarizing a file by
' insurer number and line count, and resetting the flag that governs the upper-limit check.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
  '事業所マスタロードインタフェース
  Public Interface IServiceMasterFileLoader

    '----------------------------------------------------------------------
    ' 機能      : Load
    '             
    ' 返り値    : 
    '----------------------------------------------------------------------
    Function Load(ByVal path As String) As IList

    Function GetImportHokenNo(ByVal filePath As String) As IList

    '----------------------------------------------------------------------
    ' 機能      : ChangeShikyuFlag
    '             
    ' 返り値    : 
    '----------------------------------------------------------------------
    Sub ChangeShikyuFlag()

  End Interface

End Namespace
