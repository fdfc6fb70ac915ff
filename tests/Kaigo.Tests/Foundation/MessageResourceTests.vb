Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Foundation

    Public Class MessageResourceTests

        <Fact>
        Public Sub ErrorMessageFillsParametersAndLineBreaks()
            ' The loaders pass the file, the line, the required and the actual field count.
            Dim text As String = ErrorMessageResource.GetInstance().GetMessage("LOD002", New Object() {"KM150401.csv", 3, 257, 12})
            Assert.Equal("ファイル「KM150401.csv」の3行目の項目数が不足しています。（必要な項目数：257　項目数：12）", text)

            Dim withBreak As String = ErrorMessageResource.GetInstance().GetMessage("BSN017", New String() {"11"})
            Assert.StartsWith("サービス種類11の", withBreak)
            Assert.Contains(Environment.NewLine & "明細を確認してください。", withBreak)
            Assert.DoesNotContain("{", withBreak)
        End Sub

        <Fact>
        Public Sub ErrorMessageOfUnknownKeyThrows()
            Dim ex As ResourceNotFoundException = Assert.Throws(Of ResourceNotFoundException)(
                Function() ErrorMessageResource.GetInstance().GetMessage("XYZ999"))
            Assert.Equal("XYZ999", ex.GetCode())
        End Sub

        <Fact>
        Public Sub UIMessageFillsParametersAndCarriesItsDialogSettings()
            ' SenderPrepareControl asks C017 with identification name, service month, claim month
            ' and file name, and goes on only on Yes.
            Dim msg As UIMessage = UIMessageResource.GetInstance().GetUIMessage("C017",
                New String() {"請求情報", "令和02年04月", "令和02年05月", "KY100205.csv"})
            Assert.Equal("請求情報（サービス提供年月：令和02年04月　請求年月：令和02年05月）の送付ファイル「KY100205.csv」は既に作成されています。" &
                         Environment.NewLine & "作成し直しますか？", msg.GetMessage())
            Assert.Equal("確認", msg.GetTitle())
            Assert.Equal(MessageBoxButtons.YesNo, msg.GetButtons())
            Assert.Equal(MessageBoxIcon.Question, msg.GetIcon())

            ' The trial form shows IKI018 as text only, with the expiry date filled in.
            Assert.StartsWith("お試し期間は令和02年03月31日までです。" & Environment.NewLine,
                              UIMessageResource.GetInstance().GetUIMessageOnly("IKI018", New String() {"令和02年03月31日"}))
        End Sub

        <Fact>
        Public Sub UIMessageOfUnknownCodeThrows()
            Dim ex As ResourceNotFoundException = Assert.Throws(Of ResourceNotFoundException)(
                Function() UIMessageResource.GetInstance().GetUIMessage("Z999"))
            Assert.Equal("Z999", ex.GetCode())
        End Sub

    End Class

End Namespace
