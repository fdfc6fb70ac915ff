' Carries the header row of the unitage notification report as strings, each set to an empty
' string at the start so unset values read back as "". Every field has a setter and a matching
' getter that store and return the value unchanged, with no parsing or checks. The
' UnitageNotificationHeaders enum gives columns 2 to 11 the same names as the first ten fields.
' The target month and file name have no column index there.
Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 返戻通知帳票のヘッダー転送オブジェクト
''' </summary>
''' <remarks></remarks>
Public Class UnitageNotificationHeader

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
    ''' 保険者番号
    ''' </summary>
    ''' <remarks></remarks>
    Private officeNo As String = ""

    ''' <summary>
    ''' 保険者名称
    ''' </summary>
    ''' <remarks></remarks>
    Private officeName As String = ""

    ''' <summary>
    ''' 審査年月
    ''' </summary>
    ''' <remarks></remarks>
    Private examinationYM As String = ""

    ''' <summary>
    ''' 作成年月日
    ''' </summary>
    ''' <remarks></remarks>
    Private createYMD As String = ""

    ''' <summary>
    ''' ページ
    ''' </summary>
    ''' <remarks></remarks>
    Private page As String = ""

    ''' <summary>
    ''' 保険者の連合名
    ''' </summary>
    ''' <remarks></remarks>
    Private insuranceAssociationName As String = ""

    ''' <summary>
    ''' 委員会名
    ''' </summary>
    ''' <remarks></remarks>
    Private committeeName As String = ""

    ''' <summary>
    ''' 案内文字情報
    ''' </summary>
    ''' <remarks></remarks>
    Private informativeMatter As String = ""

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

#Region "ゲッター"

    Public Function GetStyleNo() As String
        Return styleNo
    End Function

    Public Function GetReportKind() As String
        Return reportKind
    End Function

    Public Function GetOfficeNo() As String
        Return officeNo
    End Function

    Public Function GetOfficeName() As String
        Return officeName
    End Function

    Public Function GetExaminationYM() As String
        Return examinationYM
    End Function

    ''' <summary>
    ''' Returned as the text the setter received; it is not parsed as a date, so its format is
    ''' whatever the caller stored.
    ''' </summary>
    Public Function GetCreateYMD() As String
        Return createYMD
    End Function

    ''' <summary>
    ''' The page number is kept as text, so the caller must convert it before any arithmetic.
    ''' Compared as strings, "10" comes before "2".
    ''' </summary>
    Public Function GetPage() As String
        Return page
    End Function

    Public Function GetInsuranceAssociationName() As String
        Return insuranceAssociationName
    End Function

    Public Function GetCommitteeName() As String
        Return committeeName
    End Function

    Public Function GetInformativeMatter() As String
        Return informativeMatter
    End Function

    ''' <summary>
    ''' This value has no column index in UnitageNotificationHeaders and is set only through
    ''' SetTargetYM.
    ''' </summary>
    Public Function GetTargetYM() As String
        Return targetYM
    End Function

    ''' <summary>
    ''' Like the target month, the file name has no column index and comes only from SetFileName.
    ''' </summary>
    Public Function GetFileName() As String
        Return fileName
    End Function

#End Region

#Region "セッター"

    Public Sub SetStyleNo(ByVal styleNo As String)
        Me.styleNo = styleNo
    End Sub

    Public Sub SetReportKind(ByVal reportKind As String)
        Me.reportKind = reportKind
    End Sub

    Public Sub SetOfficeNo(ByVal officeNo As String)
        Me.officeNo = officeNo
    End Sub

    Public Sub SetOfficeName(ByVal officeName As String)
        Me.officeName = officeName
    End Sub

    Public Sub SetExaminationYM(ByVal examinationYM As String)
        Me.examinationYM = examinationYM
    End Sub

    Public Sub SetCreateYMD(ByVal createYMD As String)
        Me.createYMD = createYMD
    End Sub

    ''' <summary>
    ''' Any text is accepted, including a value that is not a number.
    ''' </summary>
    Public Sub SetPage(ByVal page As String)
        Me.page = page
    End Sub

    Public Sub SetInsuranceAssociationName(ByVal insuranceAssociationName As String)
        Me.insuranceAssociationName = insuranceAssociationName
    End Sub

    ''' <summary>
    ''' The parameter is spelled comitteeName, unlike the field, so a caller using a named argument
    ''' must use that spelling.
    ''' </summary>
    Public Sub SetCommitteeName(ByVal comitteeName As String)
        Me.committeeName = comitteeName
    End Sub

    Public Sub SetInformativeMatter(ByVal informativeMatter As String)
        Me.informativeMatter = informativeMatter
    End Sub

    Public Sub SetTargetYM(ByVal targetYM As String)
        Me.targetYM = targetYM
    End Sub

    Public Sub SetFileName(ByVal fileName As String)
        Me.fileName = fileName
    End Sub

#End Region

End Class
End Namespace
