Imports Business.Reexamination.TO

Namespace Print
    '------------------------------------------------------------------------
    ''' <summary>
    ''' 分割データに対する下書き－見出データ分割(CM)(帳票出力クラス)
    ''' </summary>
    '------------------------------------------------------------------------
    Public Class DraftMakeItkDetailCMReportPrint
        Inherits PrinterBase

        ''' <summary> デフォルトコンストラクタ </summary>
        Public Sub New()
        End Sub


        ''' <summary>分割データに対する下書き－見出データ分割(CM)帳票出力</summary>
        ''' <param name="splitData"> 分割データTO </param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal splitData As ReceiveData)

            ' インスタンス生成
            Dim writer As New DraftMakeItkDetailCMReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "DraftMakeItkDetailCM.csv")

            ' 帳票用ワークテーブルにデータ登録
            If writer.CreateCsv(splitData) = True Then
                ' 帳票の印刷
                DoReportPrint(System.Windows.Forms.Application.StartupPath & "\Report\DraftMakeItkDetailCM.xml", _
                 System.Windows.Forms.Application.StartupPath & "\Report\DraftMakeItkDetailCM.csv", 1, "l")
            End If

        End Sub

    End Class

    '------------------------------------------------------------------------
    ''' <summary>
    ''' 分割データに対する下書き－見出データ分割(SP)(帳票出力クラス)
    ''' </summary>
    '------------------------------------------------------------------------
    Public Class DraftMakeItkDetailSPReportPrint
        Inherits PrinterBase

        ''' <summary> デフォルトコンストラクタ </summary>
        Public Sub New()
        End Sub

        ''' <summary>分割データに対する下書き－見出データ分割(SP)帳票出力</summary>
        ''' <param name="splitData"> 分割データTO </param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal splitData As ReceiveData)

            ' インスタンス生成
            Dim writer As New DraftMakeItkDetailSPReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "DraftMakeItkDetailSP.csv")

            ' 帳票用ワークテーブルにデータ登録
            If writer.CreateCsv(splitData) = True Then
                ' 帳票の印刷
                DoReportPrint(System.Windows.Forms.Application.StartupPath & "\Report\DraftMakeItkDetailSP.xml", _
                 System.Windows.Forms.Application.StartupPath & "\Report\DraftMakeItkDetailSP.csv", 1, "l")
            End If

        End Sub

    End Class
End Namespace
