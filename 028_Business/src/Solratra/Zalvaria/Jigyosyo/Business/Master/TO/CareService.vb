' Extends Service with an old-measure string and three owned helper objects: a search
' configuration, a control configuration and a calculation constraint. The two configurations are
' created in the constructor and can be replaced through setters. The constraint stays Nothing
' until GetCalcConstraint first creates it. Several Boolean checks classify the service by fixed
' code values read from the search configuration, the control configuration or the inherited
' service kind code. Clone copies the three helpers in turn, so the copy does not share them with
' the source.
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO

    Public Class CareService
        Inherits Service
        Implements ICloneable

        Private oldMeasure As String = String.Empty
        Private searchConfig As ServiceSearchConfiguration = Nothing
        Private controlConfig As ServiceControlConfiguration = Nothing
        ''' <summary>
        ''' Left as Nothing until requested; GetCalcConstraint is the only member that creates it.
        ''' </summary>
        Private constraint As CalcConstraint = Nothing

        Public Sub New()
            searchConfig = New ServiceSearchConfiguration
            controlConfig = New ServiceControlConfiguration
        End Sub

        Public Function GetOldMeasure() As String
            Return oldMeasure
        End Function

        Public Function GetSearchConfiguration() As ServiceSearchConfiguration
            Return searchConfig
        End Function

        Public Function GetControlConfiguration() As ServiceControlConfiguration
            Return controlConfig
        End Function

        Public Function GetCalcConstraint() As CalcConstraint

            ' Created on first use and then kept, so every later call returns the same instance
            ' and changes made through it persist on this object.
            If constraint Is Nothing Then
                constraint = New CalcConstraint
            End If
            Return constraint

        End Function

        ''' <summary>
        ''' 指定されたサービスが、外部給付サービスのときTrueを返します.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CanUseExternalService() As Boolean

            ' Returns False only when the external service kind code equals the empty string, and
            ' any other value gives True. The control configuration must be non-Nothing here,
            ' since it is dereferenced directly.
            If controlConfig.GetExternalServiceKindCode.Equals("") Then
                Return False
            End If

            Return True

        End Function

        Public Sub SetOldMeasure(ByVal oldMeasure As String)
            Me.oldMeasure = oldMeasure
        End Sub

        Public Sub SetSearchCondition(ByVal searchConfig As ServiceSearchConfiguration)
            ' The given object is stored by reference, so the caller and this service share it
            ' until Clone makes a separate copy.
            Me.searchConfig = searchConfig
        End Sub

        Public Sub SetControlConfiguration(ByVal controlConfig As ServiceControlConfiguration)
            Me.controlConfig = controlConfig
        End Sub

        ''' <summary>
        ''' クローンを作成する
        ''' <remarks>
        ''' <para>変更履歴</para>
        ''' <para>------------------------------------------------------------------------</para>
        ''' <para>$Log$</para>
        ''' </remarks>
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' 値型のプロパティはそのままコピー、
        ''' 参照型のプロパティはClone()を呼ぶことでコピー
        ''' </remarks>
        Public Function Clone() As Object Implements ICloneable.Clone
            ' MemberwiseClone copies field references, so the search and control objects, and any
            ' constraint already created, are copied in turn for the copy to have its own.
            Dim copy As CareService = DirectCast(MemberwiseClone(), CareService)
            copy.searchConfig = DirectCast(searchConfig.Clone(), ServiceSearchConfiguration)
            copy.controlConfig = DirectCast(controlConfig.Clone(), ServiceControlConfiguration)
            If constraint IsNot Nothing Then copy.constraint = DirectCast(constraint.Clone(), CalcConstraint)
            Clone = copy
        End Function

        ''' <summary>
        ''' ＴＯが持つ措置フラグが、動的判定されたものである
        ''' か否かを戻します
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsSyoguksn() As Boolean

            Dim syoguksn As String = GetSearchConfiguration().GetSyoguksn
            ' Example: a value of "3" returns True, while "1", "6" or the initial empty value
            ' falls through to False.
            Select Case syoguksn
                Case "2", "3", "4", "5"
                    Return True
            End Select
            Return False

        End Function

        Public Function IsFacilityTypeSyoguksnByServiceKindCode() As Boolean
            ' Only the kind codes "23", "26" and "53" give True; the match is an exact string
            ' comparison, so a padded value such as "23 " gives False.
            Select Case GetServiceKindCode()
                Case "23", "26", "53"
                Return True
            End Select
            Return False
        End Function

        ''' <summary>
        '''  判定メソッド
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsFacilityTypeSyoguksnByFacilityType() As Boolean
            ' Reads the facility type from the search configuration; exactly "1", "2" or "3"
            ' returns True, anything else False.
            Select Case GetSearchConfiguration().GetFacilityType
                Case "1", "2", "3"
                Return True
            End Select
            Return False
        End Function

        Public Overrides Function ToString() As String

            Dim sb As New StringBuilder

            sb.Append(MyBase.ToString)
            sb.Append("旧措置入所者　　　　　：" & oldMeasure & vbCrLf)
            sb.Append("--- 検索条件 ---　　　：" & vbCrLf)
            ' Each configuration's own text is placed between dashed marker lines; the calculation
            ' constraint is not included in the output.
            sb.Append(searchConfig.ToString)
            sb.Append("----------------" & vbCrLf)
            sb.Append("--- 制御条件 ---　　　：" & vbCrLf)
            sb.Append(controlConfig.ToString)
            sb.Append("----------------" & vbCrLf)
            Return sb.ToString

        End Function

    End Class

End Namespace
