Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.TO
''' <summary>
''' 公費に対応した法別に提供可能なサービスコードを保持するTOクラスです.<br/>
''' </summary>
Public Class PublicExpenseService
    Implements ICloneable

    ''' <summary> 法別番号 </summary>
    Dim lawNo As String
    ''' <summary> サービス種類コード </summary>
    Dim serviceKindCode As String
    ''' <summary> 適用開始年月 </summary>
    Dim startMonth As String
    ''' <summary> 明細フラグ<br/>
    '''   True:明細表示、false:明細表示しない<br />
    ''' </summary>
    Dim details As Boolean
    ''' <summary> 緊急時施設療養費フラグ<br/>
    '''   True:緊急時施設療養費、false:それ以外<br />
    ''' </summary>
    Dim urgent As Boolean
    ''' <summary> 特定診療費フラグ<br/>
    '''   True:特定診療費、false:それ以外<br />
    ''' </summary>
    Dim specificMedical As Boolean
    ''' <summary> 食事費用フラグ<br/>
    '''   True:食事費用、false:それ以外<br />
    ''' </summary>
    Dim meal As Boolean
    ''' <summary> 特定入所者介護サービス費用フラグ<br/>
    '''   True:特定入所者介護サービス費用、false:それ以外<br />
    ''' </summary>
    Dim specificEntrance As Boolean

    ''' <summary>
    ''' デフォルトコンストラクタです.<br/>
    ''' </summary>
    Public Sub New()
        ' Every text field starts as an empty string, not Nothing, and every flag starts False. A
        ' fresh instance therefore prints from ToString, and its service kind code can already
        ' serve as a list key.
        Me.lawNo = String.Empty
        Me.serviceKindCode = String.Empty
        Me.startMonth = String.Empty
        Me.details = False
        Me.urgent = False
        Me.specificMedical = False
        Me.meal = False
        Me.specificEntrance = False
    End Sub


    ' ------- Getter --------------------------------------------
    ''' <summary>
    ''' 法別番号を取得する.<br/>
    ''' </summary>
    ''' <returns>法別番号</returns>
    Public Function GetLawNo() As String
        Return Me.lawNo
    End Function
    ''' <summary>
    ''' サービス種類コードを取得する.<br/>
    ''' </summary>
    ''' <returns>サービス種類コード</returns>
    Public Function GetServiceKindCode() As String
        Return Me.serviceKindCode
    End Function
    ''' <summary>
    ''' 最新の料金改定年月を取得する.<br/>
    ''' </summary>
    ''' <returns>料金改定年月</returns>
    Public Function GetStartMonth() As String
        Return Me.startMonth
    End Function
    ''' <summary>
    ''' 明細フラグを取得する.<br/>
    ''' </summary>
    ''' <returns>明細フラグ</returns>
    Public Function IsDetails() As Boolean
        Return Me.details
    End Function
    ''' <summary>
    ''' 緊急時施設療養費フラグを取得する.<br/>
    ''' </summary>
    ''' <returns>緊急時施設療養費フラグ</returns>
    Public Function IsUrgent() As Boolean
        Return Me.urgent
    End Function
    ''' <summary>
    ''' 特定診療費フラグを取得する.<br/>
    ''' </summary>
    ''' <returns>特定診療費フラグ</returns>
    Public Function IsSpecificMedical() As Boolean
        Return Me.specificMedical
    End Function
    ''' <summary>
    ''' 食事費用フラグを取得する.<br/>
    ''' </summary>
    ''' <returns>食事費用フラグ</returns>
    Public Function IsMeal() As Boolean
        Return Me.meal
    End Function

    ''' <summary>
    ''' Returns the 特定入所者介護サービス費用 flag. It stays False until SetSpecificEntrance is called.
    ''' </summary>
    Public Function IsSpecificEntrance() As Boolean
        Return Me.specificEntrance
    End Function
    ' ------- Setter --------------------------------------------
    ''' <summary>
    ''' 法別番号を設定する.<br/>
    ''' </summary>
    ''' <param name="lawNo">法別番号</param>
    Public Sub SetLawNo(ByVal lawNo As String)
        ' Stored as given, with no format check. PublicExpenseServiceList keys on the service kind
        ' code, not on this value.
        Me.lawNo = lawNo
    End Sub
    ''' <summary>
    ''' サービス種類コードを設定する.<br/>
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        ' This value is the key in PublicExpenseServiceList. Changing it on an instance already in
        ' a list does not move its entry.
        Me.serviceKindCode = serviceKindCode
    End Sub
    ''' <summary>
    ''' 最新の料金改定年月を設定する.<br/>
    ''' </summary>
    ''' <param name="startMonth">料金改定年月</param>
    Public Sub SetStartMonth(ByVal startMonth As String)
        Me.startMonth = startMonth
    End Sub
    ''' <summary>
    ''' 明細フラグを設定する.<br/>
    ''' </summary>
    ''' <param name="details">明細フラグ</param>
    Public Sub SetDetails(ByVal details As Boolean)
        Me.details = details
    End Sub
    ''' <summary>
    ''' 緊急時施設療養費フラグを設定する.<br/>
    ''' </summary>
    ''' <param name="urgent">緊急時施設療養費フラグ</param>
    Public Sub SetUrgent(ByVal urgent As Boolean)
        Me.urgent = urgent
    End Sub
    ''' <summary>
    ''' 特定診療費フラグを設定する.<br/>
    ''' </summary>
    ''' <param name="specificMedical">特定診療費フラグ</param>
    Public Sub SetSpecificMedical(ByVal specificMedical As Boolean)
        Me.specificMedical = specificMedical
    End Sub
    ''' <summary>
    ''' 食事費用フラグを設定する.<br/>
    ''' </summary>
    ''' <param name="meal">食事費用フラグ</param>
    Public Sub SetMeal(ByVal meal As Boolean)
        Me.meal = meal
    End Sub

    ''' <summary>
    ''' Sets the flag read by IsSpecificEntrance.
    ''' </summary>
    Public Sub SetSpecificEntrance(ByVal specificEntrance As Boolean)
        Me.specificEntrance = specificEntrance
    End Sub
    ''' <summary>
    ''' このインスタンスの複製を作成します.<br/>
    ''' </summary>
    ''' <returns>複製</returns>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Shallow copy. Every field is a String or a Boolean, and strings cannot be changed in
        ' place, so the copy shares no mutable state with this instance. A mutable reference-typed
        ' field added later would be shared by both.
        Return MemberwiseClone()
    End Function

    ''' <summary>
    ''' 現在のオブジェクトを表す文字列を返す.<br/>
    ''' </summary>
    ''' <returns>文字列表現</returns>
    Public Overrides Function ToString() As String
        Dim builder As StringBuilder = New StringBuilder()
        ' Labels are padded with full-width spaces so the colons line up in a fixed-width font.
        ' Every line, the last included, ends with a newline.
        builder.Append("法別番号　　　　　　　　　　　　：" + Me.lawNo + ControlChars.NewLine)
        builder.Append("サービス種類コード　　　　　　　：" + Me.serviceKindCode + ControlChars.NewLine)
        builder.Append("適用開始年月　　　　　　　　　　：" + Me.startMonth + ControlChars.NewLine)
        ' CStr turns each flag into "True" or "False".
        builder.Append("明細フラグ　　　　　　　　　　　：" + CStr(Me.details) + ControlChars.NewLine)
        builder.Append("緊急時施設療養費フラグ　　　　　：" + CStr(Me.urgent) + ControlChars.NewLine)
        builder.Append("特定診療費フラグ　　　　　　　　：" + CStr(Me.specificMedical) + ControlChars.NewLine)
        builder.Append("食事費用フラグ　　　　　　　　　：" + CStr(Me.meal) + ControlChars.NewLine)
        builder.Append("特定入所者介護サービス費用フラグ：" + CStr(Me.specificEntrance) + ControlChars.NewLine)
        Return builder.ToString()
    End Function


End Class
End Namespace
