''' <summary>
''' 請求年度TO
''' </summary>
Public Class ClaimYear
    Implements ICloneable
    ''' <summary>
    ''' 代理店事業所番号
    ''' </summary>
    ''' <remarks></remarks>
    Private officeNo As String = String.Empty
    ''' <summary>
    ''' 請求用年月内通番
    ''' </summary>
    ''' <remarks></remarks>
    Private invoiceYmmSeqNo As Integer = 0
    ''' <summary>
    ''' 交換情報識別番号
    ''' </summary>
    ''' <remarks></remarks>
    Private exchangeInfoIdentificationNo As String = String.Empty
    ''' <summary>
    ''' サービス年月
    ''' </summary>
    ''' <remarks></remarks>
    Private serviceMonth As String = String.Empty
    ''' <summary>
    ''' 請求年月
    ''' </summary>
    ''' <remarks></remarks>
    Private claimMonth As String = String.Empty
    ''' <summary>
    ''' 請求日
    ''' </summary>
    ''' <remarks></remarks>
    Private claimDate As String = String.Empty
    ''' <summary>
    ''' 請求ファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Private claimFileName As String = String.Empty
    ''' <summary>
    ''' 請求バージョン
    ''' </summary>
    ''' <remarks></remarks>
    Private claimVersion As String = String.Empty
    ''' <summary>
    ''' 代理店事業所番号を取得する
    ''' </summary>
    ''' <returns>代理店事業所番号</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeNo() As String
        Return Me.officeNo
    End Function
    ''' <summary>
    ''' 請求用年月内通番を取得する
    ''' </summary>
    ''' <returns>請求用年月内通番</returns>
    ''' <remarks></remarks>
    Public Function GetInvoiceYmmSeqNo() As Integer
        Return Me.invoiceYmmSeqNo
    End Function
    ''' <summary>
    ''' 交換情報識別番号を取得する
    ''' </summary>
    ''' <returns>交換情報識別番号</returns>
    ''' <remarks></remarks>
    Public Function GetExchangeInfoIdentificationNo() As String
        Return Me.exchangeInfoIdentificationNo
    End Function
    ''' <summary>
    ''' サービス年月を取得する
    ''' </summary>
    ''' <returns>サービス年月</returns>
    ''' <remarks></remarks>
    Public Function GetServiceMonth() As String
        Return Me.serviceMonth
    End Function
    ''' <summary>
    ''' 請求年月を取得する
    ''' </summary>
    ''' <returns>請求年月</returns>
    ''' <remarks></remarks>
    Public Function GetClaimMonth() As String
        Return Me.claimMonth
    End Function
    ''' <summary>
    ''' 請求日を取得する
    ''' </summary>
    ''' <returns>請求日</returns>
    ''' <remarks></remarks>
    Public Function GetClaimDate() As String
        Return Me.claimDate
    End Function
    ''' <summary>
    ''' 請求ファイル名を取得する
    ''' </summary>
    ''' <returns>請求ファイル名</returns>
    ''' <remarks></remarks>
    Public Function GetClaimFileName() As String
        Return Me.claimFileName
    End Function
    ''' <summary>
    ''' 請求バージョンを取得する
    ''' </summary>
    ''' <returns>請求バージョン</returns>
    ''' <remarks></remarks>
    Public Function GetClaimVersion() As String
        Return Me.claimVersion
    End Function
    ''' <summary>
    ''' 請求ファイル名作成
    ''' </summary>
    ''' <returns>請求ファイル名</returns>
    ''' <remarks></remarks>
    Public Function CreationClaimFileName() As String
        ' Only the four listed identification numbers produce a name. Any other value,
        ' including Nothing, falls to Case Else and returns String.Empty, so callers must
        ' check the result before using it as a file name.
        Select Case Me.exchangeInfoIdentificationNo
            Case "7111"
                ' Substring(3) drops the first three characters of each month value, so a
                ' seven-character value such as "1234567" contributes "4567". A value shorter
                ' than three characters throws ArgumentOutOfRangeException, and that includes
                ' the String.Empty default when the month was never set.
                Return "SE" + Me.serviceMonth.Substring(3) + Me.claimMonth.Substring(3)
            Case "8121"
                ' The 8121 and 71B1 names use only the claim month. The service month is not
                ' read, so it may be left unset for these types.
                Return "KY100" + Me.claimMonth.Substring(3)          ''修正履歴[2015/04/13]'''''''''
            Case "71B1"
                Return "SA100" + Me.claimMonth.Substring(3)
            Case "7113"
                Return "SO" + Me.serviceMonth.Substring(3) + Me.claimMonth.Substring(3)
            Case Else
                Return String.Empty
        End Select
    End Function
    ''' <summary>
    ''' Builds the merged file name. It matches CreationClaimFileName for 7111 and 7113 and
    ''' differs only in the 900 prefix digits for 8121 and 71B1, so the two Select blocks must
    ''' be kept in step when a type is added.
    ''' </summary>
    Public Function CreationMargeClaimFileName() As String
        Select Case Me.exchangeInfoIdentificationNo
            Case "7111"
                Return "SE" + Me.serviceMonth.Substring(3) + Me.claimMonth.Substring(3)
            Case "8121"
                Return "KY900" + Me.claimMonth.Substring(3)
            Case "71B1"
                Return "SA900" + Me.claimMonth.Substring(3)
            Case "7113"
                Return "SO" + Me.serviceMonth.Substring(3) + Me.claimMonth.Substring(3)
            Case Else
                Return String.Empty
        End Select
    End Function
    ''' <summary>
    ''' 代理店事業所番号を設定する
    ''' </summary>
    ''' <param name="officeNo">代理店事業所番号</param>
    ''' <remarks></remarks>
    Public Sub SetOfficeNo(officeNo As String)
        Me.officeNo = officeNo
    End Sub
    ''' <summary>
    ''' 請求用年月内通番を設定する
    ''' </summary>
    ''' <param name="invoiceYmmSeqNo">請求用年月内通番</param>
    ''' <remarks></remarks>
    Public Sub SetInvoiceYmmSeqNo(invoiceYmmSeqNo As Integer)
        Me.invoiceYmmSeqNo = invoiceYmmSeqNo
    End Sub
    ''' <summary>
    ''' 交換情報識別番号を設定する
    ''' </summary>
    ''' <param name="exchangeInfoIdentificationNo">交換情報識別番号</param>
    ''' <remarks></remarks>
    Public Sub SetExchangeInfoIdentificationNo(exchangeInfoIdentificationNo As String)
        Me.exchangeInfoIdentificationNo = exchangeInfoIdentificationNo
    End Sub
    ''' <summary>
    ''' サービス年月を設定する
    ''' </summary>
    ''' <param name="serviceMonth">サービス年月</param>
    ''' <remarks></remarks>
    Public Sub SetServiceMonth(serviceMonth As String)
        Me.serviceMonth = serviceMonth
    End Sub
    ''' <summary>
    ''' 請求年月を設定する
    ''' </summary>
    ''' <param name="claimMonth">請求年月</param>
    ''' <remarks></remarks>
    Public Sub SetClaimMonth(claimMonth As String)
        Me.claimMonth = claimMonth
    End Sub
    ''' <summary>
    ''' 請求日を設定する
    ''' </summary>
    ''' <param name="claimDate">請求日</param>
    ''' <remarks></remarks>
    Public Sub SetClaimDate(claimDate As Date)
        ' CStr formats the date with the current culture, so the stored text depends on the
        ' machine's regional settings. The String overload stores its argument unchanged.
        Me.claimDate = CStr(claimDate)
    End Sub
    ''' <summary>
    ''' 請求日を設定する
    ''' </summary>
    ''' <param name="claimDate">請求日</param>
    ''' <remarks></remarks>
    Public Sub SetClaimDate(claimDate As String)
        Me.claimDate = claimDate
    End Sub
    ''' <summary>
    ''' 請求ファイル名を設定する
    ''' </summary>
    ''' <param name="claimFileName">請求ファイル名</param>
    ''' <remarks></remarks>
    Public Sub SetClaimFileName(claimFileName As String)
        ' The stored file name is independent of the two Creation methods, which never write
        ' to this field. It holds only what a caller sets here.
        Me.claimFileName = claimFileName
    End Sub
    ''' <summary>
    ''' 請求バージョンを設定する
    ''' </summary>
    ''' <param name="claimVersion">請求バージョン</param>
    ''' <remarks></remarks>
    Public Sub SetClaimVersion(claimVersion As String)
        Me.claimVersion = claimVersion
    End Sub
    ''' <summary>
    ''' クローン作成
    ''' </summary>
    ''' <returns>クローン</returns>
    ''' <remarks></remarks>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone makes a shallow copy. Every field is a String or an Integer and the
        ' setters replace whole values, so changing the clone leaves the source unchanged.
        Return MemberwiseClone()
    End Function
End Class
