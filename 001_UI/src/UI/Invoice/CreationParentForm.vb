Namespace UI.Invoice
''' <summary>
''' ページ遷移区分
''' </summary>
''' <remarks></remarks>
Public Enum PageTransition
    NextPage = 1
    PrePage = -1
End Enum

''' <summary>
''' 起動モード区分
''' </summary>
''' <remarks></remarks>
Public Enum PageMode
    ''' <summary>
    ''' These members are implicitly numbered 0 to 3, so inserting one renumbers those after it.
    ''' </summary>
    Creation
    Open
    Reference
    Riyousya
End Enum
End Namespace
