Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
  '事業所マスタロードインタフェース
  Public Interface IMedicalCareMasterFileLoader

    '----------------------------------------------------------------------
    ' 機能      : Load
    '             
    ' 返り値    : 
    '----------------------------------------------------------------------
    Function Load(ByVal path As String) As IList

  End Interface

End Namespace
