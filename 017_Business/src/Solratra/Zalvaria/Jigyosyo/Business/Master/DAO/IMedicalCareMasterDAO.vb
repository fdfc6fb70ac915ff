' Declares data access for medical care master rows, keyed by service kind code, service item code
' and a start date string. Single-row writes, the bulk insert and DeleteAllMedicalCares run on a
' caller-supplied IDbTransaction. Reads take an IDbConnection and return a MedicalCare or an
' untyped IList.
Option Strict On

Imports System.Data
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
    ''' <summary>
    '''DAO interface of medical care master
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IMedicalCareMasterDAO
        Sub InsertMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare)

        ''' <summary>
        ''' Returns an Integer and receives a ServiceLoadResult from the caller, the same shape as
        ''' the enterprise service bulk insert.
        ''' </summary>
        Function InsertMedicalCares(ByRef tx As IDbTransaction, ByVal medicalCares As IList, ByVal loadResult As ServiceLoadResult) As Integer

        Sub UpdateMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare)

        Sub DeleteMedicalCare(ByRef tx As IDbTransaction, ByVal medicalCare As MedicalCare)

        Function DeleteAllMedicalCares(ByRef tx As IDbTransaction) As Integer

        Function FindAllMedicalCares(ByRef con As IDbConnection, ByVal serviceKindCode As String) As IList

        Function FindByMedicalCares(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal yyyymm As String) As IList

        ''' <summary>
        ''' Keys on startDate, whereas FindByMedicalCare below takes a serviceMonth for the same
        ''' kind and item codes.
        ''' </summary>
        Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As MedicalCare

        Function GetCount(ByRef con As IDbConnection) As Integer

        Function FindByMedicalCare(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceMonth As String) As MedicalCare
    End Interface
End Namespace
