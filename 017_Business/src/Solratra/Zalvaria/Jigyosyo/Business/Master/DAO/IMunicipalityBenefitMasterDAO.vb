' Declares data access for municipality benefit master rows, which are carried as CareService
' objects rather than a dedicated type. Inserts, updates and deletes run on a caller-supplied
' IDbTransaction, and lookups use an IDbConnection. The overloads of the list and count methods
' differ only in how much filtering they take.
Option Strict On
Imports System.Data
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
    ''' <summary>
    '''Interface of DAO concerned municipality benefit
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IMunicipalityBenefitMasterDAO
        Sub InsertMunicipalityBenefit(ByRef tx As IDbTransaction, ByVal municipalityBenefit As CareService)

        Sub UpdateMunicipalityBenefit(ByRef tx As IDbTransaction, ByVal municipalityBenefit As CareService)

        Sub DeleteMunicipalityBenefit(ByRef tx As IDbTransaction, ByVal municipalityBenefit As CareService)

        ''' <summary>
        ''' Three overloads: unfiltered, by a yyyymmdd day string, or by a yyyymm month with search
        ''' and option condition objects; the argument count and types select which one runs.
        ''' </summary>
        Function FindMunicipalityBenefits(ByRef con As IDbConnection) As IList

        Function FindMunicipalityBenefits(ByRef con As IDbConnection, ByVal yyyymmdd As String) As IList

        Function FindMunicipalityBenefits(ByRef con As IDbConnection, ByVal yyyymm As String, _
                                          ByVal searchCondition As ServiceMasterSearchCondition, _
                                          ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList
        ''' <summary>
        ''' Single lookup by month, kind code and item code, while FindByPrimaryKey uses a startDate
        ''' in place of the month.
        ''' </summary>
        Function FindMunicipalityBenefit(ByRef con As IDbConnection, ByVal yyyymm As String, _
                                         ByVal serviceKindCode As String, ByVal serviceItemCode As String) As CareService

        Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As CareService

        ''' <summary>
        ''' These two GetCount overloads mirror the first two FindMunicipalityBenefits overloads:
        ''' one unfiltered and one by day string.
        ''' </summary>
        Function GetCount(ByRef con As IDbConnection) As Integer

        Function GetCount(ByRef con As IDbConnection, ByVal yyyymmdd As String) As Integer
    End Interface
End Namespace
