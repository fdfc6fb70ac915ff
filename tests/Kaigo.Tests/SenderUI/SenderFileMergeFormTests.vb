Imports System.IO
Imports System.Text
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.UI.Sender
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace SenderUI

    ''' <summary>
    ''' 給付管理票用CSVﾌｧｲﾙ結合 through the screen SenderFileMergeForm (030) as the menu opens it:
    ''' a person picks 指定フォルダ and the output folder, the two files, and clicks 結合 (DoMerg).
    ''' The files are made as the program writes them (CSVFileCreator): benefit files KY100405.csv
    ''' of the login office for claim month 2024/05, each with the record of another service office.
    ''' </summary>
    <Collection("Database")>
    Public Class SenderFileMergeFormTests

        Private Const OfficeNo As String = "1300000305"
        Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "\"
        Private ReadOnly historyFile As String = ApplicationInfo.GetInstance().GetConfigDirectory() & "MargeTargetDirectory.xml"
        Private ReadOnly hadHistory As Boolean = File.Exists(historyFile)

        ''' <summary>
        ''' The merged file KY900405.csv in the output folder holds the header of the login office and
        ''' the records of both files; the count (I013) is shown and, answered はい, C039 removes the two files.
        ''' </summary>
        <Fact>
        Public Sub TwoBenefitFilesBecomeOneWithTheRecordsOfBoth()
            Try
                Using saved As New Business.SavedDatabase(), fixture As New SenderUIFixture(OfficeNo)
                    Dim file1 As String = MakeFile(work & "1\", "8121", "1300000311")
                    Dim file2 As String = MakeFile(work & "2\", "8121", "1300000312")

                    Dim messages As List(Of String) = Merge(file1, file2)

                    Assert.Equal(New String() {Message("I013"), Message("C039")}, messages.ToArray())
                    Dim lines As String() = File.ReadAllLines(work & "out\KY900405.csv", Encoding.GetEncoding("Shift_JIS"))
                    Assert.Equal("1,1,0,2,821,0,000000," & OfficeNo & ",13,4,202405,0", lines(0))
                    Assert.Equal("2,2,822,202404,00131001,0000030501,1300000311,11,2540", lines(1))
                    Assert.Equal("2,3,822,202404,00131001,0000030501,1300000312,11,2540", lines(2))
                    Assert.Equal("3,4", lines(3))
                    Assert.False(File.Exists(file1))
                    Assert.False(File.Exists(file2))
                End Using
            Finally
                CleanUp()
            End Try
        End Sub

        ''' <summary>
        ''' A file of another kind (an invoice file, data kind 711, under a benefit file's name) is
        ''' refused by SenderDataValidator with W059; nothing is written.
        ''' </summary>
        <Fact>
        Public Sub AFileOfAnotherKindIsRefused()
            Try
                Using saved As New Business.SavedDatabase(), fixture As New SenderUIFixture(OfficeNo)
                    Dim file1 As String = MakeFile(work & "1\", "8121", "1300000311")
                    Dim file2 As String = MakeFile(work & "2\", "7111", "1300000312")

                    Dim messages As List(Of String) = Merge(file1, file2)

                    Assert.Equal(New String() {Message("W059")}, messages.ToArray())
                    Assert.Empty(Directory.GetFiles(work & "out"))
                    Assert.True(File.Exists(file2))
                End Using
            Finally
                CleanUp()
            End Try
        End Sub

        ''' <summary>The person at the screen: 指定フォルダ, the output folder, the two files, 結合.</summary>
        Private Function Merge(ByVal file1 As String, ByVal file2 As String) As List(Of String)
            Directory.CreateDirectory(work & "out")
            Return SenderUIFixture.RunDialog(New SenderFileMergeForm(), _
                Sub(form, owner) form.ShowDialog(owner), _
                Sub(form)
                    SenderUIFixture.FindControl(Of GrapeCity.Win.Editors.GcComboBox)(form, "icmb_Transmission").SelectedValue = "指定フォルダ"
                    SenderUIFixture.FindControl(Of GrapeCity.Win.Editors.GcTextBox)(form, "ied_MakeFilePath").Text = work & "out\"
                    SenderUIFixture.FindControl(Of GrapeCity.Win.Editors.GcTextBox)(form, "ied_File1Path").Text = file1
                    SenderUIFixture.FindControl(Of GrapeCity.Win.Editors.GcTextBox)(form, "ied_File2Path").Text = file2
                    SenderUIFixture.FindControl(Of Button)(form, "btn_Merg").PerformClick()
                End Sub)
        End Function

        ''' <summary>A transmission file KY100405.csv of the login office with one record naming the service office.</summary>
        Private Shared Function MakeFile(ByVal folder As String, ByVal exchangeNo As String, ByVal serviceOfficeNo As String) As String
            Directory.CreateDirectory(folder)
            Dim claimYear As New ClaimYear()
            claimYear.SetOfficeNo(OfficeNo)
            claimYear.SetClaimMonth(SenderUIFixture.ClaimMonth)
            claimYear.SetExchangeInfoIdentificationNo(exchangeNo)
            Dim records As IList = New ArrayList()
            records.Add("822,202404,00131001,0000030501," & serviceOfficeNo & ",11,2540")
            Call New CSVFileCreator().GenerateFile(claimYear, records, folder, "KY100405", CommonConst.MEDIUM_TYPE_FD, False)
            Return folder & "KY100405.csv"
        End Function

        Private Shared Function Message(ByVal code As String) As String
            Return UIMessageResource.GetInstance().GetUIMessage(code).GetMessage()
        End Function

        ''' <summary>The test's folders and the merge history that 結合 saves in Config.</summary>
        Private Sub CleanUp()
            If Directory.Exists(work) Then
                Directory.Delete(work, True)
            End If
            If Not hadHistory AndAlso File.Exists(historyFile) Then
                File.Delete(historyFile)
            End If
        End Sub

    End Class

End Namespace
