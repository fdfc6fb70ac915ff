' Holds the search criteria for one care-support lookup: accepted user count, special area,
' special office support and type, management standard, calculation period and a care state kind
' code. All fields are strings initialised to String.Empty and set through plain setters. The care
' state kind code is not returned as stored. Instead, GetCareStateKindCode expands it into a
' six-entry flag array and returns one entry by index.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    ''' <summary>
    ''' 要介護支援を取り扱う場合の検索条件となるTOを表すクラス.
    ''' 
    ''' <remarks>
    ''' <para>変更履歴</para>
    ''' <para>------------------------------------------------------------------------</para>
    ''' <para>$Log$</para>
    ''' </remarks>
    ''' </summary>
    Public Class CareSupportSearchConditionNursing

        Private acceptUserCount As String
        Private specialArea As String
        Private specialOfficeSupport As String
        Private specialOfficeType As String
        Private managementStandard As String
        Private calcPriod As String
        ''' <summary>
        ''' Stored raw by SetCareStateKindCode and read only through the index-based expansion in
        ''' GetCareStateKindCode.
        ''' </summary>
        Private careStateKindCode As String

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            Me.acceptUserCount = String.Empty
            Me.specialArea = String.Empty
            Me.specialOfficeSupport = String.Empty
            Me.specialOfficeType = String.Empty
            Me.managementStandard = String.Empty
            Me.calcPriod = String.Empty
            Me.careStateKindCode = String.Empty
        End Sub

        Public Function GetAcceptUserCount() As String
            Return Me.acceptUserCount
        End Function

        Public Function GetSpecialArea() As String
            Return Me.specialArea
        End Function

        Public Function GetSpecialOfficeSupport() As String
            Return Me.specialOfficeSupport
        End Function

        Public Function GetSpecialOfficeType() As String
            Return Me.specialOfficeType
        End Function

        Public Function GetManagementStandard() As String
            Return Me.managementStandard
        End Function

        Public Function GetCalcPriod() As String
            Return Me.calcPriod
        End Function

        Public Function GetCareStateKindCode(ByVal index As Short) As String
            ' Starts as six Nothing entries, so a stored code other than "1", "2" or "3"
            ' (including the initial empty value) makes every index return Nothing.
            Dim kind As String() = New String(5) {}
            Select Case careStateKindCode
                Case "1"
                    Dim array As String() = {"1", "0", "0", "0", "0", "0"}
                    kind = array

                Case "2"
                    ' Example: with code "2", index 1 or 2 returns "1", while indexes 0, 3, 4 and
                    ' 5 return "0".
                    Dim array As String() = {"0", "1", "1", "0", "0", "0"}
                    kind = array

                Case "3"
                    Dim array As String() = {"0", "0", "0", "1", "1", "1"}
                    kind = array

            End Select
            ' The index must be 0 to 5; any other Short raises IndexOutOfRangeException.
            Return kind(index)
        End Function

        Public Sub SetAcceptUserCount(ByVal acceptUserCount As String)
            Me.acceptUserCount = acceptUserCount
        End Sub

        Public Sub SetSpecialArea(ByVal specialArea As String)
            Me.specialArea = specialArea
        End Sub

        Public Sub SetSpecialOfficeSupport(ByVal specialOfficeSupport As String)
            Me.specialOfficeSupport = specialOfficeSupport
        End Sub

        Public Sub SetSpecialOfficeType(ByVal specialOfficeType As String)
            Me.specialOfficeType = specialOfficeType
        End Sub

        Public Sub SetManagementStandard(ByVal managementStandard As String)
            Me.managementStandard = managementStandard
        End Sub

        Public Sub SetCalcPriod(ByVal calcPriod As String)
            Me.calcPriod = calcPriod
        End Sub

        Public Sub SetCareStateKindCode(ByVal careStateKindCode As String)
            Me.careStateKindCode = careStateKindCode
        End Sub

    End Class

End Namespace
