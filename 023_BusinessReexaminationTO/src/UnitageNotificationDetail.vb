' Carries one detail row of the unitage notification report as plain strings, each set to an empty
' string at the start so an unset field reads back as "" rather than Nothing. Values go in through
' the setters and come back unchanged from the matching getters; nothing is validated, converted
' or derived in between. ReexaminationRequest.GetCSVData reads the office, insurance, insured,
' service-month and service-code values from the instance it holds to build one re-examination CSV
' line, so those setters must run before that call.
Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 返戻通知帳票の明細転送オブジェクト
''' </summary>
''' <remarks></remarks>
Public Class UnitageNotificationDetail

    ''' <summary>
    ''' 様式番号
    ''' </summary>
    ''' <remarks></remarks>
    Private styleNo As String = ""

    ''' <summary>
    ''' 帳票種別
    ''' </summary>
    ''' <remarks></remarks>
    Private reportKind As String = ""

    ''' <summary>
    ''' 被保険者証等記号
    ''' </summary>
    ''' <remarks></remarks>
    Private insuranceNo As String = ""


    ''' <summary>
    ''' 被保険者番号
    ''' </summary>
    ''' <remarks></remarks>
    Private insuredNo As String = ""

    ''' <summary>
    ''' 利用者名
    ''' </summary>
    ''' <remarks></remarks>
    Private userName As String = ""

    ''' <summary>
    ''' サービス年月
    ''' </summary>
    ''' <remarks></remarks>
    Private serviceYM As String = ""

    ''' <summary>
    ''' サービスコード区分
    ''' </summary>
    ''' <remarks></remarks>
    Private serviceKindCode As String = ""

    ''' <summary>
    ''' サービスコード
    ''' </summary>
    ''' <remarks></remarks>
    Private serviceItemCode As String = ""

    ''' <summary>
    ''' 増減単位数
    ''' </summary>
    ''' <remarks></remarks>
    Private fluctuationUnitage As String = ""

    ''' <summary>
    ''' 査定理由
    ''' </summary>
    ''' <remarks></remarks>
    Private assessmentReason As String = ""

    ''' <summary>
    ''' 内容１
    ''' </summary>
    ''' <remarks></remarks>
    Private substance1 As String = ""

    ''' <summary>
    ''' 内容２
    ''' </summary>
    ''' <remarks></remarks>
    Private substance2 As String = ""

    ''' <summary>
    ''' 保険者番号
    ''' </summary>
    ''' <remarks></remarks>
    Private officeNo As String = ""

    ''' <summary>
    '''実請求年月
    ''' </summary>
    ''' <remarks></remarks>
    Private targetYM As String = ""

    ''' <summary>
    '''帳票ファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Private fileName As String = ""

    ''' <summary>
    ''' 審査年月
    ''' </summary>
    Private examinationYM As String = ""

    ''' <summary>
    ''' 確定単位数
    ''' </summary>
    ''' <remarks></remarks>
    Private fixationUnitage As String = ""

    ''' <summary>
    ''' 請求単位数
    ''' </summary>
    ''' <remarks></remarks>
    Private claimUnitage As String = ""

#Region "ゲッター"

    ''' <summary>
    ''' This is the detail's own style number; the identification-number lookup in
    ''' ReexaminationRequest.GetCSVData uses the request's separate style number, not this one.
    ''' </summary>
    Public Function GetStyleNo() As String
        Return styleNo
    End Function

    Public Function GetReportKind() As String
        Return reportKind
    End Function

    Public Function GetInsuranceNo() As String
        Return insuranceNo
    End Function

    Public Function GetInsuredNo() As String
        Return insuredNo
    End Function

    Public Function GetUserName() As String
        Return userName
    End Function

    ''' <summary>
    ''' ReexaminationRequest.GetCSVData uses this value twice: with the request's style number as
    ''' the key for IdentificationNoMaster, and again as the 発生年月 field. A change of format
    ''' therefore affects both the looked-up ID code and the written month.
    ''' </summary>
    Public Function GetServiceYM() As String
        Return serviceYM
    End Function

    ''' <summary>
    ''' Written unchanged into the CSV as the 保険・公費種別 field.
    ''' </summary>
    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function

    ''' <summary>
    ''' Written unchanged into the CSV as the 診療項目コード field.
    ''' </summary>
    Public Function GetServiceItemCode() As String
        Return serviceItemCode
    End Function

    ''' <summary>
    ''' Returned as the stored text. ReexaminationRequest keeps its unitage as an Integer, so the
    ''' caller must convert when moving a value between the two.
    ''' </summary>
    Public Function GetFluctuationUnitage() As String
        Return fluctuationUnitage
    End Function

    Public Function GetAssessmentReason() As String
        Return assessmentReason
    End Function

    Public Function GetSubstance1() As String
        Return substance1
    End Function

    Public Function GetSubstance2() As String
        Return substance2
    End Function

    ''' <summary>
    ''' UnitageNotificationDetails has no column for this value. It is written as the 保険者等番号 field
    ''' of the CSV, so it must be set on the detail before GetCSVData runs.
    ''' </summary>
    Public Function GetOfficeNo() As String
        Return officeNo
    End Function

    Public Function GetTargetYM() As String
        Return targetYM
    End Function

    Public Function GetExaminationYM() As String
        Return examinationYM
    End Function

    Public Function GetFileName() As String
        Return fileName
    End Function

    ''' <summary>
    ''' Kept as text like the other unitage fields; an empty string means it was never set.
    ''' </summary>
    Public Function GetClaimUnitage() As String
        Return claimUnitage
    End Function
    Public Function GetFixationUnitage() As String
        Return fixationUnitage
    End Function

#End Region

#Region "セッター"

    ''' <summary>
    ''' Each setter stores its argument as given. Passing Nothing replaces the empty-string default,
    ''' and the matching getter then returns Nothing.
    ''' </summary>
    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    Public Sub SetReportKind(ByVal reportKind As String)
        Me.reportKind = reportKind
    End Sub

    Public Sub SetInsuranceNo(ByVal insuranceNo As String)
        Me.insuranceNo = insuranceNo
    End Sub

    Public Sub SetInsuredNo(ByVal insuredNo As String)
        Me.insuredNo = insuredNo
    End Sub

    Public Sub SetUserName(ByVal userName As String)
        Me.userName = userName
    End Sub

    Public Sub SetServiceYM(ByVal serviceYM As String)
        Me.serviceYM = serviceYM
    End Sub

    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub

    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.serviceItemCode = serviceItemCode
    End Sub

    ''' <summary>
    ''' The value is not checked to be numeric; any text is kept as given.
    ''' </summary>
    Public Sub SetFluctuationUnitage(ByVal fluctuationUnitage As String)
        Me.fluctuationUnitage = fluctuationUnitage
    End Sub

    Public Sub SetAssessmentReason(ByVal assessmentReason As String)
        Me.assessmentReason = assessmentReason
    End Sub

    Public Sub SetSubstance1(ByVal substance1 As String)
        Me.substance1 = substance1
    End Sub

    Public Sub SetSubstance2(ByVal substance2 As String)
        Me.substance2 = substance2
    End Sub

    Public Sub SetOfficeNo(ByVal officeNo As String)
        Me.officeNo = officeNo
    End Sub

    ''' <summary>
    ''' This month has no column index in UnitageNotificationDetails and is set only through this
    ''' method.
    ''' </summary>
    Public Sub SetTargetYM(ByVal targetYM As String)
        Me.targetYM = targetYM
    End Sub

    Public Sub SetFileName(ByVal fileName As String)
        Me.fileName = fileName
    End Sub

    Public Sub SetExaminationYM(ByVal examinationYM As String)
        Me.examinationYM = examinationYM
    End Sub

    Public Sub SetFixationUnitage(ByVal fixationUnitage As String)
        Me.fixationUnitage = fixationUnitage
    End Sub

    Public Sub SetClaimUnitage(ByVal claimUnitage As String)
        Me.claimUnitage = claimUnitage
    End Sub

#End Region

End Class
End Namespace
