' Records who is observing, the shared info and a related form on this ledger window before
' displaying it, and only keeps the reference mode, user and insurance codes when the info marks a
' reference view.
Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

    Public Overloads Sub Show(ByVal observer As IUIObserver, ByVal commInfo As UI.CommonInfo, ByVal form As Form)
        observable.AddObserver(observer)
        Me.strCommInfo = commInfo
        ' A null info or a non-reference one resets the reference fields to False and empty, so
        ' values from an earlier Show are not carried over.
        If Not IsNothing(commInfo) AndAlso commInfo.IsReference = True Then
            Me.strIsRef = commInfo.IsReference
            Me.strRiyousyaCode = commInfo.RiyousyaCode
            Me.strIsuranceCode = commInfo.InsuranceCode
        Else
            Me.strIsRef = False
            Me.strRiyousyaCode = String.Empty
            Me.strIsuranceCode = String.Empty
        End If
        Me.perForm = form
        'Add Start 2014/11/07 日付の区切り文字削除
        idt_OwariNengatsu.Day.Enabled = False
        'Add End 2014/11/07 日付の区切り文字削除
        MyBase.Show()
    End Sub
End Class
End Namespace
