Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.SqlClient
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MLedger.TO
Imports Business.Master.MCalendar.TO


Namespace Business.Ledger.MOffice.DAO


    ''' <summary>
    ''' Interface for OfficeDAO.
    ''' </summary>
    Public Interface IOfficeLedgerDAO

        ''' <summary>
        ''' Insert the Offices.
        ''' </summary>
        ''' <param name="tx">Transcation Instance</param>
        ''' <param name="offices">Offices Instance</param>
        Sub InsertOffices(ByRef tx As IDbTransaction, ByVal offices As IList)

        ''' <summary>
        ''' Insert the Office.
        ''' </summary>
        ''' <param name="tx">Transcation Instance</param>
        ''' <param name="office">Office Instance</param>
        Sub InsertOffice(ByRef tx As IDbTransaction, ByVal office As Business.Ledger.MOffice.TO.Office)

        ''' <summary>
        ''' Update the Office.
        ''' </summary>
        ''' <param name="tx">Transcation Instance</param>
        ''' <param name="office">Office Instance</param>
        Sub UpdateOffice(ByRef tx As IDbTransaction, ByVal office As Business.Ledger.MOffice.TO.Office)

        ''' <summary>
        ''' Delete the Office.
        ''' </summary>
        ''' <param name="tx">Transcation Instance</param>
        ''' <param name="office">Office Instance</param>
        Sub DeleteOffice(ByRef tx As IDbTransaction, ByVal office As Business.Ledger.MOffice.TO.Office)

        ''' <summary>
        ''' Find all Office.
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <returns>IList instance</returns>
        Function FindAllOffices(ByRef con As IDbConnection) As IList

        ''' <summary>
        ''' Find all Office Service.
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <returns>IList instance</returns>
        Function FindOfficeServices(ByRef con As IDbConnection, ByVal officeNo As String) As IList

        ''' <summary>
        ''' Find all Care Manager.
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <returns>IList instance</returns>
        Function FindCareManagers(ByRef con As IDbConnection, ByVal officeNo As String) As IList

        ''' <summary>
        ''' Find the Office by it's primary key.
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <param name="officeNo">officeNo instance</param>
        ''' <returns>Office instance</returns>
        Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal officeNo As String) As Business.Ledger.MOffice.TO.Office


        ''' <summary>
        ''' Find own Offices.
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <returns>IList instance</returns>
        Function FindOwnOffices(ByRef con As IDbConnection) As IList


        ''' <summary>
        ''' Count the Office data 
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <returns> Number of data as integer </returns>
        Function GetOfficeCount(ByRef con As IDbConnection) As Integer

        ''' <summary>
        ''' Get Office service Count
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <returns> Number of data as integer </returns>
        Function GetOfficeServiceSyoguksnCount(ByRef con As IDbConnection) As Integer


        ''' <summary>
        ''' GetOfficeServicestyle
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <returns>IList instance</returns>
        Function GetOfficeServicestyle(ByRef con As IDbConnection, ByVal officeService As OfficeService) As IList

        ''' <summary>
        ''' Update Office Menu Hyouji.
        ''' </summary>
        ''' <param name="tx">IDbTransaction instance</param>
        ''' <param name="office">office instance</param>
        Sub UpdateOfficeMenuHyouji(ByRef tx As IDbTransaction, ByVal office As Business.Ledger.MOffice.TO.Office)

        ''' <summary>
        ''' Update All Office Menu Hyouji.
        ''' </summary>
        ''' <param name="tx">IDbTransaction instance</param>
        Sub UpdateAllOfficeMenuHyouji(ByRef tx As IDbTransaction)

        ''' <summary>
        ''' Find Tky End Ym.
        ''' </summary>
        ''' <param name="con">IDbConnection instance</param>
        ''' <param name="code">code instance</param>
        ''' <returns>Tky EndYm as string instance</returns>
        Function FindTkyEndYm(ByRef con As IDbConnection, ByVal code As String) As String

    End Interface
End Namespace
