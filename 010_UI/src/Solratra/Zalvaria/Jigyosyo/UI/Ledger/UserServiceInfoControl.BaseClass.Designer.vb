Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Partial Class UserServiceInfoControl
    Inherits System.Windows.Forms.UserControl

End Class
End Namespace
