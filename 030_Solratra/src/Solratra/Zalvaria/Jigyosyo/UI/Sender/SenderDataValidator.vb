' Checks the sender-file paths and file contents entered on the sender screens, and reports each
' failure by throwing InvalidDataException with a message code. Most checks share one pattern: on
' failure the text box turns pink and is carried in the exception, so the caller can show the
' message and focus that box; on success the box goes back to white. CheckBenefitSenderFile checks
' the file name before it reads the file. The office-number and claim-month checks take SenderFile
' objects that have already been read.
Imports System.IO
Imports GrapeCity.Win.Editors
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Sender
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.UI.Sender


Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
''' <summary>
''' チェッククラスです。
''' </summary>
''' <remarks></remarks>
Public Class SenderDataValidator
#Region "チェックメソッド"
    ''' <summary>
    '''ファイル存在チェックを行います。
    ''' </summary>
    ''' <param name="editBox">ディスクパス入力コントロール</param>
    Public Shared Sub CheckFileExists(ByVal editBox As GcTextBox)
        ' File.Exists also returns false for an empty path or a folder path, so all of these give
        ' W057.
        If Not System.IO.File.Exists(editBox.Text) Then
            editBox.BackColor = Color.Pink
            Throw New InvalidDataException("W057", editBox)
        End If
        editBox.BackColor = Color.White
    End Sub
    ''' <summary>
    '''フォルダ存在チェックを行います。
    ''' </summary>
    ''' <param name="editBox">ディスクパス入力コントロール</param>
    Public Shared Sub CheckDirectoryExists(ByVal editBox As GcTextBox)
        If Not System.IO.Directory.Exists(editBox.Text) Then
            editBox.BackColor = Color.Pink
            Throw New InvalidDataException("W058", editBox)
        End If
        editBox.BackColor = Color.White
    End Sub

    ''' <summary>
    '''フォルダ重複チェック行います。
    ''' </summary>
    ''' <param name="fileEditBox">フォルダディスク入力コントロール</param>
    ''' <param name="folderEditBox">ディスクパス入力コントロール</param>
    Public Shared Sub CheckRepetitionSirectory(ByVal fileEditBox As GcTextBox, ByVal folderEditBox As GcTextBox)
        ' FileInfo supplies the folder part of the typed file path, so a file inside the chosen
        ' output folder is rejected.
        Dim info As New FileInfo(fileEditBox.Text)

        ' Both sides go through AddSeparator so they are compared in the same form. Equals is
        ' ordinal and ignores letter case, so a difference in letter case counts as the same folder.
        If SenderFileManipulator.AddSeparator(info.DirectoryName).Equals(SenderFileManipulator.AddSeparator(folderEditBox.Text), StringComparison.OrdinalIgnoreCase) Then
            folderEditBox.BackColor = Color.Pink
            Throw New InvalidDataException("W062", folderEditBox)
        End If
        folderEditBox.BackColor = Color.White
    End Sub

    ''' <summary>
    '''指定された2つのファイルパスが同一かどうか比較します。
    ''' </summary>
    ''' <param name="fileEditBox1">ディスクパス入力コントロール１</param>
    ''' <param name="fileEditBox2">ディスクパス入力コントロール２</param>
    Public Shared Sub CheckFileAgreement(ByVal fileEditBox1 As GcTextBox, ByVal fileEditBox2 As GcTextBox)
        ' String.Equals here is ordinal and case-sensitive, so paths that differ only in letter
        ' case, or one written relative and one absolute, pass this check.
        If fileEditBox1.Text.Equals(fileEditBox2.Text) Then
            fileEditBox1.BackColor = Color.Pink
            fileEditBox2.BackColor = Color.Pink
            ' Both boxes turn pink, but only the first one is carried in the exception.
            Throw New InvalidDataException("W063", fileEditBox1)
        End If
        fileEditBox1.BackColor = Color.White
        fileEditBox2.BackColor = Color.White
    End Sub

    ''' <summary>
    '''給付管理票ファイルとしての正当性チェックを行います。
    '''下記の２つをチェック対象とする
    ''' １：ファイル名
    ''' ２：給付管理票データ種別(821)
    ''' </summary>
    ''' <param name="fileEditBox">ディスクパス入力コントロール</param>
    ''' <param name="filePath">ファイルパス</param>
    Public Shared Sub CheckBenefitSenderFile(ByVal fileEditBox As GcTextBox, ByVal filePath As String)
        ' The path checked is filePath, not the box text; the box is used only to show the error.
        If Not System.IO.File.Exists(filePath) Then
            fileEditBox.BackColor = Color.Pink
            Throw New InvalidDataException("W059", fileEditBox)
        End If

        Dim fileName As String
        Dim fileInfo As New FileInfo(filePath)
        fileName = fileInfo.Name

        '１：ファイル名チェック（長さチェック）
        If fileName.Length <> 12 Then
            fileEditBox.BackColor = Color.Pink
            Throw New InvalidDataException("W059", fileEditBox)
        End If

        'ファイル名の先頭KY
        If Not fileName.Substring(0, 2).Equals("KY") Then
            fileEditBox.BackColor = Color.Pink
            Throw New InvalidDataException("W059", fileEditBox)
        End If

        ' The file is read only after the name checks pass; any exception from reading is not
        ' caught here and goes to the caller.
        Dim benefitSenderFile As SenderFile

        '数字かどうか
        Try
            ' CLng on the 3rd to 8th characters throws InvalidCastException when they are not a
            ' number, and that becomes W059; the value itself is not used.
            Dim validKey As Long = CLng(fileName.Substring(2, 6))
        Catch ex As InvalidCastException
            fileEditBox.BackColor = Color.Pink
            Throw New InvalidDataException("W059", fileEditBox)
        End Try

        '2：給付管理票データ種別(821)
        '（上11項目ヘッダーファイルインスタンス生成時チェック実施）

        benefitSenderFile = SenderFileReader.Read(filePath)

        '２－１：CSVファイルとしての正当性チェック
        '(ヘッダーレコード自体が存在するか）
        If benefitSenderFile.GetSenderFileHeaderElementCount <> 12 Then
            fileEditBox.BackColor = Color.Pink
            Throw New InvalidDataException("W059", fileEditBox)
        End If

        '２－２：データ種別(821)チェック
        If Not benefitSenderFile.GetSenderFileHeaderDataKind.Equals("821") Then
            ' The data kind must be exactly the string 821.
            fileEditBox.BackColor = Color.Pink
            Throw New InvalidDataException("W059", fileEditBox)
        End If

        fileEditBox.BackColor = Color.White
    End Sub

    ''' <summary>
    '''ログイン事業所に対しての対象データであるかどうかチェックを行います。
    ''' </summary>
    ''' <param name="fileEditBox">ディスクパス入力コントロール</param>
    ''' <param name="senderFile">給付管理票情報オブジェクト</param>
    Public Shared Sub CheckLoginOfficeNo(ByVal fileEditBox As GcTextBox, ByVal senderFile As SenderFile)
        Dim controller As New SenderDataController
        Dim office As Office = controller.GetLoginOffice()
        ' Compares the header office number with the login office's number as strings, and passes
        ' the expected number as the message parameter. Unlike the other checks, success does not
        ' reset the box colour.
        If Not senderFile.GetSenderFileHeaderOfficeNo().Equals(office.GetOfficeNo()) Then
            Dim param() As String = {office.GetOfficeNo()}
            fileEditBox.BackColor = Color.Pink
            Throw New InvalidDataException("W060", param, fileEditBox)
        End If
    End Sub

    ''' <summary>
    '''2つの給付管理票ファイルの対象請求年月
    '''（サービス提供年月）が同一かどうかチェックを行います。
    ''' </summary>
    ''' <param name="senderFile1">給付管理票情報オブジェクト１</param>
    ''' <param name="senderFile2">給付管理票情報オブジェクト２</param>
    Public Shared Sub CheckClaimMonth(ByVal senderFile1 As SenderFile, ByVal senderFile2 As SenderFile)
        ' Only the two header claim months are compared. No control is involved, so the exception
        ' carries just both months, converted for display by DateUtil.ToJapaneseMonth.
        If Not senderFile1.GetSenderFileHeaderClaimMonth().Equals(senderFile2.GetSenderFileHeaderClaimMonth()) Then
            Dim param() As String = {DateUtil.ToJapaneseMonth(senderFile1.GetSenderFileHeaderClaimMonth()), _
                                     DateUtil.ToJapaneseMonth(senderFile2.GetSenderFileHeaderClaimMonth())}
            Throw New InvalidDataException("W061", param)
        End If
    End Sub
#End Region

End Class
End Namespace
