' Gives the control a constructor that registers an observer and page mode, plus a helper that
' keeps running integer totals per key in a Hashtable.
Imports B_Invoice.BasicControlIRYO
Imports B_Invoice


Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    Public Sub New(observer As IInvoiceObserver, mode As PageMode)
        ' Runs the parameterless constructor first, then applies observer and mode.
        Me.New()
        Me.observable.SetObserver(observer)
        currentMode = mode

    End Sub

    ''' <summary>
    ''' Adds val to the key's total, e.g. stored 5 plus val 3 gives 8; the result is stored as a
    ''' Long.
    ''' </summary>
    Private Sub hashAddValue(key As String, val As Integer, hash As Hashtable)
        Dim tmp As Long = 0
        If hash.ContainsKey(key) Then
            tmp = CLng(hash(key))
            ' The old entry is removed because Hashtable.Add throws on an existing key.
            hash.Remove(key)
        End If
        hash.Add(key, val + tmp)
    End Sub

End Class
End Namespace
