' The program's own code reaches these classes as Solratra.Zalvaria.Jigyosyo.Util.*
' (Imports Solratra.Zalvaria.Jigyosyo.Util, or Util.DateUtil inside that namespace).
' Each class below joins that name to the class of this part.
Namespace Global.Solratra.Zalvaria.Jigyosyo.Util
    Public Class DateUtil : Inherits Global.Util.DateUtil : End Class
    Public Class StringConverter : Inherits Global.Util.StringConverter : End Class
    Public Class CSVUtil : Inherits Global.Util.CSVUtil : End Class
    Public Class MathUtil : Inherits Global.Util.MathUtil : End Class
    Public Class BrowserUtil : Inherits Global.Util.BrowserUtil : End Class
    Public Class DescendingComparer : Inherits Global.Util.DescendingComparer : End Class
    Public Class DensoUserCheck : Inherits Global.Util.DensoUserCheck : End Class
End Namespace
