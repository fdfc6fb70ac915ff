' Declares storage for Syotei emergency recuperation invoice data, mirroring the non-Syotei
' recuperation DAO. Writes run in a caller's IDbTransaction, and reads run on an IDbConnection
' keyed by BasicInfo.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO
    Public Interface IRecuperationEmergencySyoteiInvoiceDAO
        Sub InsertRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal recuperation As IRecuperationEmergencySyoteiInvoice, ByVal basic As BasicInfo)

        Sub InsertOnlyRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal recuperation As IRecuperationEmergencySyoteiInvoice, ByVal basic As BasicInfo)

        Sub DeleteRecuperationSyoteiInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Function FindRecuperationSyoteiDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList

        ''' <summary>
        ''' Returns the concrete RecuperationEmergencySyotei, whereas the inserts take the
        ''' IRecuperationEmergencySyoteiInvoice interface.
        ''' </summary>
        Function FindRecuperationSyoteiInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As RecuperationEmergencySyotei
    End Interface
End Namespace
