' Holds a user's care insurance service settings: which of nine forms apply, a creation type taken
' from the code-name master, the supporting office code, the creation month, the contract date and
' an old-measure flag. Form flags live in a Hashtable keyed by TargetForm, seeded False for every
' member by the constructor. The creation type is kept as the master's CodeName object, so its
' code and name are read together, and an empty code clears it.
Namespace Business.Ledger.MUser.TO

    ''' <summary>介護保険サービス情報クラス。</summary>
    Public Class UserService

        ''' <summary>
        ''' 対象様式の列挙体。
        ''' </summary>
        Public Enum TargetForm
            ''' <summary>
            ''' Members take implicit values 0 to 8 in order with no No7Form, so No8Form is 6;
            ''' inserting a member shifts every later value.
            ''' </summary>
            BenefitForm     '給付費明細書
            No2Form         '様式2
            No3Form         '様式3
            No4Form         '様式4
            No5Form         '様式5
            No6Form         '様式6
            No8Form         '様式8
            No9Form         '様式9
            No10Form        '様式10
        End Enum

        ''' <summary>
        ''' Every TargetForm member has an entry from construction on; values are Boolean.
        ''' </summary>
        Private targetFormMap As Hashtable              '対象様式マップ 
        ''' <summary>
        ''' Nothing when no creation type is set; the two getters then return empty strings.
        ''' </summary>
        Private creationType As ControlMaster.TO.CodeName   '作成区分 
        Private supportOfficeNo As String = String.Empty    '作成支援事業所コード 
        Private creationDate As String = String.Empty           '作成年月(YYYYMM)
        ''' <summary>
        ''' Defaults to False; a plain flag with one getter and one setter.
        ''' </summary>
        Private oldMeasure As Boolean = False               '旧措置 
        ''' <summary>
        ''' Stored in YYYYMMDD form per its accessors, unlike the six-digit creation month, and not
        ''' checked.
        ''' </summary>
        Private contractDate As String = String.Empty          '契約日(YYYYMMDD)

        Public Sub New()
            targetFormMap = New Hashtable
            '対象様式を格納
            targetFormMap.Add(TargetForm.BenefitForm, False)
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
        ''' 対象様式かどうかを返します。
        ''' </summary>
        ''' <returns>True 対象様式</returns>
        Public Function IsTargetForm(ByVal targetForm As TargetForm) As Boolean
            ' A value with no entry in the map returns Nothing, which converts to False.
            Return targetFormMap(targetForm)
        End Function

        ''' <summary>
        ''' 作成区分を返します
        ''' </summary>
        ''' <returns>作成区分</returns>
        Public Function GetCreationType() As String
            If Not creationType Is Nothing Then
                Return creationType.GetCode()
            End If
            Return String.Empty
        End Function

        ''' <summary>
        ''' 作成区分名を返します
        ''' </summary>
        ''' <returns>作成区分名</returns>
        Public Function GetCreationTypeName() As String
            If Not creationType Is Nothing Then
                Return creationType.GetName()
            End If
            Return String.Empty
        End Function

        ''' <summary>作成支援事業所コードを返します</summary>
        ''' <returns>作成支援事業所コード</returns>
        Public Function GetSupportOfficeNo() As String
            Return supportOfficeNo
        End Function

        ''' <summary>作成月を返します</summary>
        ''' <returns>作成月(YYYYMM)</returns>
        Public Function GetCreationDate() As String
            Return creationDate
        End Function

        ''' <summary>契約日を返します</summary>
        ''' <returns>契約日(YYYYMMDD)</returns>
        Public Function GetContractDate() As String
            Return contractDate
        End Function

        Public Function IsOldMeasure() As Boolean
            Return oldMeasure
        End Function

        ''' <summary>
        ''' ターゲットフォームをセットします。
        ''' </summary>
        ''' <param name="targetForm">ターゲットフォーム</param>
        ''' <param name="target">対象フラグ</param>
        Public Sub SetTargetForm(ByVal targetForm As TargetForm, ByVal target As Boolean)
            ' Remove comes before Add because Hashtable.Add throws on an existing key.
            targetFormMap.Remove(targetForm)
            targetFormMap.Add(targetForm, target)
        End Sub

        ''' <summary>
        ''' 作成区分を設定します。
        ''' </summary>
        ''' <param name="creationType">作成区分</param>
        Public Sub SetCreationType(ByVal creationType As String)
            ' Calling with Nothing fails here, since Equals is called on the argument.
            If creationType.Equals(String.Empty) Then
                Me.creationType = Nothing
                Return
            End If
            ' The master's service-plan creation types are scanned in list order, and the first
            ' with an equal code wins.
            Dim codeNameList As IList = ControlMaster.CodeNameMaster.GetInstance().GetServicePlanCreationTypes()
            ' If no candidate matches, the loop ends without assignment and the earlier creation
            ' type stays in place.
            For Each candidate As ControlMaster.TO.CodeName In codeNameList
                If candidate.GetCode().Equals(creationType) Then
                    Me.creationType = candidate
                    Return
                End If
            Next

        End Sub

        ''' <summary>作成支援事業所コードを設定します</summary>
        ''' <param name="officeNo">作成支援事業所コード</param>
        Public Sub SetSupportOfficeNo(ByVal officeNo As String)
            supportOfficeNo = officeNo
        End Sub

        ''' <summary>作成月を設定します。</summary>
        ''' <param name="creationDate">作成月(YYYYMM)</param>
        Public Sub SetCreationDate(ByVal creationDate As String)
            Me.creationDate = creationDate
        End Sub

        ''' <summary>契約日を設定します</summary>
        ''' <param name="contractDate">契約日(YYYYMMDD)</param>
        Public Sub SetContractDate(ByVal contractDate As String)
            Me.contractDate = contractDate
        End Sub

        Public Sub SetOldMeasure(ByVal oldMeasure As Boolean)
            Me.oldMeasure = oldMeasure
        End Sub

    End Class

End Namespace
