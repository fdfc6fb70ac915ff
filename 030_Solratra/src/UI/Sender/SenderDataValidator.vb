' Checks input on the sender screens and signals failure by throwing InvalidDataException with a
' message code, usually after painting the offending text box pink, while passing checks paint it
' white again. The checks cover several things: that a file or folder exists, that two file inputs
' differ, and that a file is a valid benefit file by name and header. They also check that its
' office number matches the logged-in office and that two files share a claim month.
Imports CustomControl
Imports Business.Sender.TO
Imports Business.Sender.IO

Namespace UI.Sender
Public Class SenderDataValidator

    ''' <summary>
    ''' 画面上に入力されたファイル名が存在しているかチェックします。
    ''' </summary>
    ''' <param name="editBox">テキストボックス</param>
    ''' <exception cref="InvalidDataException">ファイル名が存在しない場合</exception>
    Public Shared Sub CheckFileExists(ByVal editBox As CustomTextBox)
        ' An empty text box makes File.Exists return False, so it fails here with WKW057.
        If Not (System.IO.File.Exists(editBox.Text)) Then
            editBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW057", editBox)
        Else
            editBox.BackColor = System.Drawing.Color.White
        End If
    End Sub
    ''' <summary>
    ''' 画面上に入力されたフォルダ名が存在しているかチェックします。
    ''' </summary>
    ''' <param name="editBox">テキストボックス</param>
    ''' <exception cref="InvalidDataException">フォルダ名が存在しない場合</exception>
    Public Shared Sub CheckDirectoryExists(ByVal editBox As CustomTextBox)
        If Not (System.IO.Directory.Exists(editBox.Text)) Then
            editBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW058", editBox)
        Else
            editBox.BackColor = System.Drawing.Color.White
        End If
    End Sub

    ''' <summary>
    ''' 2つのファイルの入力が重複していないかをチェックします。
    ''' </summary>
    ''' <param name="fileEditBox1">1つ目のテキストボックス</param>
    ''' <param name="fileEditBox2">2つ目のテキストボックス</param>
    ''' <exception cref="InvalidDataException">ファイルが重複している場合</exception>
    Public Shared Sub CheckFileAgreement(ByVal fileEditBox1 As CustomTextBox, ByVal fileEditBox2 As CustomTextBox)
        ' String.Equals is an exact, case-sensitive match. Both boxes turn pink on a match, but
        ' only fileEditBox1 goes into the exception.
        If fileEditBox1.Text.Equals(fileEditBox2.Text) Then
            fileEditBox1.BackColor = System.Drawing.Color.Pink
            fileEditBox2.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW063", fileEditBox1)
        Else
            fileEditBox1.BackColor = System.Drawing.Color.White
            fileEditBox2.BackColor = System.Drawing.Color.White
        End If
    End Sub

    ''' <summary>
    ''' 給付管理票ファイル名が適切でない場合にエラーを返します。
    ''' </summary>
    ''' <param name="fileEditBox">テキストボックス</param>
    ''' <param name="filePath">ファイルパス</param>
    ''' <exception cref="InvalidDataException">ファイル名・ファイルレイアウトが正しくない場合</exception>
    Public Shared Sub CheckBenefitSenderFile(ByVal fileEditBox As CustomTextBox, filePath As String)

        'ファイルがあるかチェック
        If Not (System.IO.File.Exists(filePath)) Then
            fileEditBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW059", fileEditBox)
        End If

        'ファイルの桁数があっているかチェック
        Dim fileName As String = (New System.IO.FileInfo(filePath)).Name
        ' Names must be exactly 12 characters: two for the prefix, six for the number and four for
        ' the extension, as in KY123456.csv, where 2 + 6 + 4 = 12.
        If fileName.Length <> (2 + 6 + 4) Then
            fileEditBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW059", fileEditBox)
        End If

        'KYから始まっているかチェック
        If Not (fileName.Substring(0, 2).Equals("KY")) Then
            fileEditBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW059", fileEditBox)
        End If

        ' CLng throws InvalidCastException when the six characters after KY are not numeric, and
        ' that becomes WKW059. The parsed number itself is discarded.
        Try
            Dim number As Long = CLng(fileName.Substring(2, 6))
        Catch ex As InvalidCastException
            fileEditBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW059", fileEditBox)
        End Try

        'ヘッダーレイアウトが合っているかチェック
        Dim benefitFile As SenderFile = SenderFileReader.Read(filePath)
        If benefitFile.GetSenderFileHeaderElementCount <> 12 Then
            fileEditBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW059", fileEditBox)
        End If

        If Not (benefitFile.GetSenderFileHeaderDataKind).Equals("821") Then
            fileEditBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW059", fileEditBox)
        End If
        ' This line is reached only when every check has passed, so it clears any earlier pink
        ' marking; every failure above uses the same code, WKW059.
        fileEditBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' 給付管理票ファイルの事業所番号がログインしている事業所の事業所番号と一致しているかチェックします。
    ''' </summary>
    ''' <param name="fileEditBox">テキストボックス</param>
    ''' <param name="senderFile">給付管理票ファイル</param>
    ''' <exception cref="InvalidDataException">事業所が一致しないファイルだった場合</exception>
    Public Shared Sub CheckLoginOfficeNo(ByVal fileEditBox As CustomTextBox, ByVal senderFile As SenderFile)
        ' The logged-in office is fetched through the controller on each call. On a mismatch, the
        ' expected office number is passed as the single message argument.
        Dim dataController As New Controller.Sender.SenderDataController
        Dim office As Business.Ledger.MOffice.TO.Office = dataController.GetLoginOffice
        If Not (senderFile.GetSenderFileHeaderOfficeNo().Equals(office.GetOfficeNo())) Then
            Dim officeNo(0) As String
            officeNo(0) = office.GetOfficeNo()
            fileEditBox.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("WKW060", officeNo, fileEditBox)
        End If
    End Sub

    ''' <summary>
    ''' 請求年月が一致しているかチェックします。
    ''' </summary>
    ''' <param name="senderFile1">給付管理票ファイル</param>
    ''' <param name="senderFile2">給付管理票ファイル</param>
    ''' <exception cref="InvalidDataException">請求年月が一致しなかった場合</exception>
    Public Shared Sub CheckClaimMonth(ByVal senderFile1 As SenderFile, ByVal senderFile2 As SenderFile)
        ' Claim months are compared as the headers return them. Only for the message are both
        ' converted with DateUtil.ToJapaneseMonth, the first file then the second, and no text box
        ' is colored.
        If Not (senderFile1.GetSenderFileHeaderClaimMonth.Equals(senderFile2.GetSenderFileHeaderClaimMonth)) Then
            Dim claimMont(1) As String
            claimMont(0) = (Util.DateUtil.ToJapaneseMonth(senderFile1.GetSenderFileHeaderClaimMonth))
            claimMont(1) = (Util.DateUtil.ToJapaneseMonth(senderFile2.GetSenderFileHeaderClaimMonth))
            Throw New InvalidDataException("WKW061", claimMont)
        End If
    End Sub

End Class
End Namespace
