' Declares two plain data holders for a user's address-based insurer periods, each created with
' its period bounds and filled in through setters. UserJusyochi holds a start and an end value
' named as dates, plus an insurer code and name. UserJusyochiInfoList stores it under the start
' value joined with the insurer code and compares month strings against its bounds.
' UserJusyochiInfo, in a second namespace, holds start and end months, an insurer number and name,
' and an area division code and name.
Namespace Business.Ledger.MUser.TO
    '
    ' 概要              住所地情報クラス
    ' 機能説明          住所地情報の持ち運び用のクラス
    ' 備考              該当なし。
    '
    Public Class UserJusyochi
        '----------------------------------------------------------------------------------------------------		
        ' 宣言部 
        '----------------------------------------------------------------------------------------------------
#Region "宣言部 "
        '***************************************************************************************************		
        '* メンバー変数
        '***************************************************************************************************
        Private ninteiStart2Date As String = String.Empty     '開始日
        ''' <summary>
        ''' Set only through the constructor or SetNinteiEnd2Date; UserJusyochiInfoList uses it as
        ''' the inclusive upper bound of a text comparison with a month, so its format decides which
        ''' months match.
        ''' </summary>
        Private ninteiEnd2Date As String = String.Empty     '終了日
        ''' <summary>
        ''' Appended to the start value to form the UserJusyochiInfoList key, so it is part of the
        ''' record's identity there.
        ''' </summary>
        Private SSHokensyaCD As String = String.Empty       '保険者コード
        ''' <summary>
        ''' Carried alongside the code with no link between them; setting one never changes the
        ''' other.
        ''' </summary>
        Private hokensyaName As String = String.Empty       '保険者名

        '***************************************************************************************************		
        '* コンストラクタメソッド
        '***************************************************************************************************	
        Public Sub New(ByVal ninteiStart2Date As String, ByVal ninteiEnd2Date As String)
            ' No parameterless constructor exists, so every instance starts with both bounds; the
            ' insurer code and name stay empty until set.
            Me.ninteiStart2Date = ninteiStart2Date
            Me.ninteiEnd2Date = ninteiEnd2Date
        End Sub
#End Region

        '----------------------------------------------------------------------------------------------------		
        ' 公開メソッド 
        '----------------------------------------------------------------------------------------------------
#Region "公開メソッド "

        '####################################################################################################
        '# 機能      開始日の取得	
        '# 
        '# @param    なし
        '# @return　  開始日
        '####################################################################################################
        Public Function GetNinteiStart2Date() As String
            ' Returns the value given to the constructor or the latest setter call, with no
            ' conversion.
            Return ninteiStart2Date
        End Function

        '####################################################################################################
        '# 機能      終了日の取得	
        '# 
        '# @param    なし
        '# @return　  終了日
        '####################################################################################################
        Public Function GetNinteiEnd2Date() As String
            Return ninteiEnd2Date
        End Function

        '####################################################################################################
        '# 機能      保険者コードの取得	
        '# 
        '# @param    なし
        '# @return　  保険者コード
        '####################################################################################################
        Public Function GetSSHokensyaCD() As String
            Return SSHokensyaCD
        End Function

        '####################################################################################################
        '# 機能      保険者名の取得	
        '# 
        '# @param    なし
        '# @return　  保険者名
        '####################################################################################################
        Public Function GetHokensyaName() As String
            Return hokensyaName
        End Function

        '####################################################################################################
        '# 機能      開始日の設定
        '# 
        '# @param    ninteiStart2Date      開始日
        '# @return　  なし
        '####################################################################################################
        Public Sub SetNinteiStart2Date(ByVal ninteiStart2Date As String)
            ' If the record is already in a UserJusyochiInfoList, changing this or the insurer
            ' code leaves it stored under the old combined key, which later Modify and Remove
            ' calls no longer rebuild.
            Me.ninteiStart2Date = ninteiStart2Date
        End Sub

        '####################################################################################################
        '# 機能      終了日の設定
        '# 
        '# @param    ninteiEnd2Date      終了日
        '# @return　  なし
        '####################################################################################################
        Public Sub SetNinteiEnd2Date(ByVal ninteiEnd2Date As String)
            Me.ninteiEnd2Date = ninteiEnd2Date
        End Sub

        '####################################################################################################
        '# 機能      保険者コードの設定
        '# 
        '# @param    SSHokensyaCD      保険者コード
        '# @return　  なし
        '####################################################################################################
        Public Sub SetSSHokensyaCD(ByVal SSHokensyaCD As String)
            ' An empty code makes the list key the start value alone, so only one record with that
            ' start value and no code fits in a list.
            Me.SSHokensyaCD = SSHokensyaCD
        End Sub


        '####################################################################################################
        '# 機能      保険者名の設定
        '# 
        '# @param    hokensyaName      保険者名
        '# @return　  なし
        '####################################################################################################
        Public Sub SetHokensyaName(ByVal hokensyaName As String)
            Me.hokensyaName = hokensyaName
        End Sub


#End Region
    End Class
End Namespace

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
    ''' <summary>利用者住所地情報査定情報</summary>
    ''' <remarks></remarks>
    Public Class UserJusyochiInfo

        ''' <summary>
        ''' Unlike UserJusyochi, this class keeps months rather than dates, and no list that keys on
        ''' it appears in this code.
        ''' </summary>
        Private startMonth As String = String.Empty '開始月
        Private endMonth As String = String.Empty   '終了月
        Private hokensyaNo As String = String.Empty '保険者番号
        Private hokensyaName As String = String.Empty   '保険者名
        ''' <summary>
        ''' Stored independently of the area division name; nothing here keeps the code and the name
        ''' in step.
        ''' </summary>
        Private chiikiKubun As String = String.Empty    '地域区分
        Private chiikiKubunName As String = String.Empty    '地域区分名

        ''' <summary>
        ''' Both bounds are required at construction; the other four fields start empty.
        ''' </summary>
        Public Sub New(ByVal startMonth As String, ByVal endMonth As String)
            Me.startMonth = startMonth
            Me.endMonth = endMonth
        End Sub


        Public Function GetStartMonth() As String
            Return startMonth
        End Function

        Public Function GetEndMonth() As String
            Return endMonth
        End Function

        Public Function GetHokensyaNo() As String
            Return hokensyaNo
        End Function

        Public Function GetHokensyaName() As String
            Return hokensyaName
        End Function

        Public Function GetChiikiKubun() As String
            Return chiikiKubun
        End Function

        Public Function GetChiikiKubunName() As String
            Return chiikiKubunName
        End Function

        Public Sub SetStartMonth(ByVal startMonth As String)
            Me.startMonth = startMonth
        End Sub

        Public Sub SetEndMonth(ByVal EndtMonth As String)
            ' The parameter name differs from the field, so the assignment reaches the field
            ' without Me.
            endMonth = EndtMonth
        End Sub

        Public Sub SetHokensyaNo(ByVal hokensyaNo As String)
            Me.hokensyaNo = hokensyaNo
        End Sub

        Public Sub SetHokensyaName(ByVal hokensyaName As String)
            Me.hokensyaName = hokensyaName
        End Sub

        Public Sub SetChiikiKubun(ByVal chiikiKubun As String)
            Me.chiikiKubun = chiikiKubun
        End Sub

        Public Sub SetChiikiKubunName(ByVal chiikiKubunName As String)
            Me.chiikiKubunName = chiikiKubunName
        End Sub

    End Class

End Namespace
