' Holds the per-user service settings that drive report output: a flag for each TargetForm saying
' whether that form applies, the creation type resolved to a CodeName from the master code list,
' the support office number, the creation and contract dates, and the old-measure flag. Form flags
' live in a Hashtable seeded with False for every enum member at construction, so reads never meet
' a missing entry for a defined form. The creation type is stored as the master CodeName object,
' and its code and name getters fall back to an empty string while none is set.
Imports System.Collections.Generic
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    ''' <summary>
    ''' 利用者サービスクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserService


        ''' <summary>
        ''' 画面対象サービスを表す列挙体
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum TargetForm
            ''' <summary>給付管理票</summary>
            BenefitForm
            ''' <summary>２号</summary>
            No2Form
            ''' <summary>３号</summary>
            No3Form
            ''' <summary>４号</summary>
            No4Form
            ''' <summary>５号</summary>
            No5Form
            ''' <summary>６号</summary>
            No6Form
            ''' <summary>８号</summary>
            No8Form
            ''' <summary>９号</summary>
            No9Form
            ''' <summary>１０号</summary>
            No10Form
        End Enum

        '画面対象サービスマップ
        Private targetFormMap As Hashtable = New Hashtable

        '作成区分
        Private creationType As CodeName

        '契約支給量等利用事業所番号
        Private supportOfficeNo As String = String.Empty

        '作成年月日
        Private creationDate As String = String.Empty

        '旧措置対象の場合はtrue違う場合はfalse
        Private oldMeasure As Boolean = False

        '契約日
        Private contractDate As String = String.Empty

        '利用者サービスを生成します。
        Public Sub New()
            '生成時はすべてのフォームを非対象にします。
            targetFormMap.Add(TargetForm.BenefitForm, False)
            ' Each of the nine TargetForm members gets an entry here. A member added to the enum
            ' but not to this list would read as False through CBool(Nothing).
            targetFormMap.Add(TargetForm.No2Form, False)
            targetFormMap.Add(TargetForm.No3Form, False)
            targetFormMap.Add(TargetForm.No4Form, False)
            targetFormMap.Add(TargetForm.No5Form, False)
            targetFormMap.Add(TargetForm.No6Form, False)
            targetFormMap.Add(TargetForm.No8Form, False)
            targetFormMap.Add(TargetForm.No9Form, False)
            targetFormMap.Add(TargetForm.No10Form, False)
        End Sub

        ''' <summary>
        ''' 引数のフォームの対象/非対象が返ります。
        ''' </summary>
        ''' <param name="targetForm">フォーム</param>
        ''' <returns>対象/非対象</returns>
        ''' <remarks></remarks>
        Public Function IsTargetForm(ByVal targetForm As TargetForm) As Boolean
            ' Keys are boxed enum values, which Hashtable matches by value. A value with no entry
            ' returns Nothing, and CBool turns that into False.
            Return CBool(targetFormMap.Item(targetForm))
        End Function

        ''' <summary>
        ''' 作成区分が返ります。
        ''' </summary>
        ''' <returns>作成区分</returns>
        ''' <remarks></remarks>
        Public Function GetCreationType() As String
            ' GetCreationType and GetCreationTypeName read from the same CodeName, so both change
            ' together whenever SetCreationType resolves a new code.
            If creationType IsNot Nothing Then
                Return creationType.GetCode
            Else
                Return String.Empty
            End If
        End Function


        ''' <summary>
        ''' 作成区分名称が返ります。
        ''' </summary>
        ''' <returns>作成区分名称</returns>
        ''' <remarks></remarks>
        Public Function GetCreationTypeName() As String
            If creationType IsNot Nothing Then
                Return creationType.GetName
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' 契約支給量等利用事業所番号が返ります。
        ''' </summary>
        ''' <returns>契約支給量等利用事業所番号</returns>
        ''' <remarks></remarks>
        Public Function GetSupportOfficeNo() As String
            Return supportOfficeNo
        End Function

        ''' <summary>
        ''' 作成年月日が返ります。
        ''' </summary>
        ''' <returns>作成年月日</returns>
        ''' <remarks></remarks>
        Public Function GetCreationDate() As String
            Return creationDate
        End Function

        ''' <summary>
        ''' 契約日在給付管理票上表示する値です。
        ''' </summary>
        ''' <returns>契約日</returns>
        ''' <remarks></remarks>
        Public Function GetContractDate() As String
            Return contractDate
        End Function

        ''' <summary>
        ''' 旧措置対象の場合はtrue、違う場合はfalse
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsOldMeasure() As Boolean
            Return oldMeasure
        End Function

        ''' <summary>
        ''' 引数のフォームの対象/非対象を設定します。
        ''' </summary>
        ''' <param name="targetForm">フォーム</param>
        ''' <param name="target">対象/非対象</param>
        ''' <remarks></remarks>
        Public Sub SetTargetForm(ByVal targetForm As TargetForm, ByVal target As Boolean)
            ' Hashtable.Add throws on an existing key, and every form already has one from the
            ' constructor, so the old entry must be removed first.
            targetFormMap.Remove(targetForm)
            targetFormMap.Add(targetForm, target)
        End Sub

        ''' <summary>
        ''' 作成区分を設定します。
        ''' </summary>
        ''' <param name="creationType">作成区分</param>
        ''' <remarks></remarks>
        Public Sub SetCreationType(ByVal creationType As String)
            ' A Nothing argument fails here because Equals is called on it; only an empty string
            ' clears the creation type.
            If creationType.Equals(String.Empty) Then
                Me.creationType = Nothing
            Else
                ' The code is matched against the service plan creation types from the
                ' CodeNameMaster singleton, and the first CodeName with an equal code is kept.
                Dim creationTypes As IList = CodeNameMaster.GetInstance.GetServicePlanCreationTypes()
                For Each aCreationType As CodeName In creationTypes
                    If aCreationType.GetCode.Equals(creationType) Then
                        Me.creationType = aCreationType
                        ' When no code matches, the loop ends without assigning, so any earlier
                        ' creation type stays in place.
                        Exit For
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' 契約支給量等利用事業所番号を設定します。
        ''' </summary>
        ''' <param name="officeNo">契約支給量等利用事業所番号</param>
        ''' <remarks></remarks>
        Public Sub SetSupportOfficeNo(ByVal officeNo As String)
            supportOfficeNo = officeNo
        End Sub

        ''' <summary>
        ''' 作成年月日を設定します。
        ''' </summary>
        ''' <param name="creationDate">作成年月日</param>
        ''' <remarks></remarks>
        Public Sub SetCreationDate(ByVal creationDate As String)
            Me.creationDate = creationDate
        End Sub

        ''' <summary>
        ''' 契約日を設定します。
        ''' </summary>
        ''' <param name="contractDate"></param>
        ''' <remarks></remarks>
        Public Sub SetContractDate(ByVal contractDate As String)
            Me.contractDate = contractDate
        End Sub

        ''' <summary>
        ''' 旧措置対象の場合はtrue、違う場合はfalseを設定します。
        ''' </summary>
        ''' <param name="oldMeasure"></param>
        ''' <remarks></remarks>
        Public Sub SetOldMeasure(ByVal oldMeasure As Boolean)
            Me.oldMeasure = oldMeasure
        End Sub

    End Class
End Namespace
