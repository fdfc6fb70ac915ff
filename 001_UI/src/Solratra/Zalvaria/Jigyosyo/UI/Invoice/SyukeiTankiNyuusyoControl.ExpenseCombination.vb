' Checks and adjusts the public-expense unit counts on this invoice control for the entry selected
' in icmb_Code. That index picks one detail row from each of detailInfoList(1) to (3) and one
' total from totalInfoList. CheckPublicExpenseCombination sums the three rows into a scratch
' DetailInfo and validates it through StyleInvoice, turning the failing public-expense inputs
' pink. TurningExpenseCombination validates a single row instead and removes the rejected units
' from it. SetSyoguksnMaster rebuilds masterInfoList(1) to (3), and IsReCalcSyoguksn compares
' usage limits against the planned units in inm_IKeikakuTani.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' 内部データと画面データに不一致がある場合　ｉｎｆｏ(0)：処理区分にはBUInput,BUClear,GUInput,GUClear,GUCopyのいずれか、info(1)：エラーのあった行番号またはステータスが入力される。
    ''' </summary>
    ''' <remarks>
    ''' GUInput   :行番号または部分的にGUI→内部オブジェクトに格納。GUIおよび内部オブジェクト両方非空の場合適用される。
    ''' GUClear   :行番号または部分的に内部オブジェクトの値を消去。
    ''' BUInput   :当該行の内部オブジェクトにNothing以外の値が入っているがGUIが空欄の場合に障碍の内容が選択されるのを待つ。
    ''' BUClear   :すでにGUIが選択され内部オブジェクトが非Nothingの場合，その内部オブジェクト部分をクリア。
    ''' </remarks>
    Public Structure ProcessTotal
        Public process As Short
        Public flgTerminate As Boolean
    End Structure
    ''' <summary>
    ''' 公費３を使う時は公費２が必ず使われていることをチェックする
    ''' が、当画面ではコンボボックスに表示されているコードについて、
    ''' 処理を行う
    ''' </summary>
    Private Sub CheckPublicExpenseCombination()
        Dim r As Integer
        Dim mi1, mi2, mi3 As DetailInfo '入力したデータを見ている
        Dim di As DetailInfo  '計算用に生成した明細を複写したもの
        Dim su As Long

        ' An item must be selected in icmb_Code, because this index is applied directly to each of
        ' the three detail lists.
        r = Me.icmb_Code.SelectedIndex
        mi1 = Me.detailInfoList(1)(r)
        mi2 = Me.detailInfoList(2)(r)
        mi3 = Me.detailInfoList(3)(r)

        ' di is only an accumulator for the summed values and is never written back to any list.
        di = New DetailInfo  '計算用に生成した明細を複写したもの
        Try
            '全部空ならチェック要らない
            If IsNothing(mi1) And IsNothing(mi2) And IsNothing(mi3) Then
                ' When all three rows are empty the method returns before any field colours
                ' change, so earlier pink highlighting stays as it was.
                Exit Sub
            End If

            ' 訪問介護の場合，請求単位数（公費対象サービス単位数）は，身体＋夜間＋深夜の合計に基づいて判断される．
            su = 0
            ' The sum is held in a Long and absent rows contribute nothing. For example, rows of
            ' 100 and 50 units with the third row empty give 150.
            If Not IsNothing(mi1) Then su = su + mi1.GetServiceUnitage()
            If Not IsNothing(mi2) Then su = su + mi2.GetServiceUnitage()
            If Not IsNothing(mi3) Then su = su + mi3.GetServiceUnitage()
            di.SetServiceUnitage(su)

            ' サービスコードは同一でなければならない為，合計は「公費１単位数」「公費２単位数」「公費３単位数」でそれぞれの合計
            su = 0
            ' Each public-expense slot is summed on its own across the rows, so slot 1 totals
            ' never mix with slots 2 or 3. For example, slot 1 values of 30, 20 and an empty row
            ' give 30 + 20 = 50.
            If Not IsNothing(mi1) Then su = su + mi1.GetPublicExpenseServiceUnitage(1)
            If Not IsNothing(mi2) Then su = su + mi2.GetPublicExpenseServiceUnitage(1)
            If Not IsNothing(mi3) Then su = su + mi3.GetPublicExpenseServiceUnitage(1)
            di.SetPublicExpenseServiceUnitage(su, 1)
            su = 0
            If Not IsNothing(mi1) Then su = su + mi1.GetPublicExpenseServiceUnitage(2)
            If Not IsNothing(mi2) Then su = su + mi2.GetPublicExpenseServiceUnitage(2)
            If Not IsNothing(mi3) Then su = su + mi3.GetPublicExpenseServiceUnitage(2)
            di.SetPublicExpenseServiceUnitage(su, 2)
            su = 0
            If Not IsNothing(mi1) Then su = su + mi1.GetPublicExpenseServiceUnitage(3)
            If Not IsNothing(mi2) Then su = su + mi2.GetPublicExpenseServiceUnitage(3)
            If Not IsNothing(mi3) Then su = su + mi3.GetPublicExpenseServiceUnitage(3)
            di.SetPublicExpenseServiceUnitage(su, 3)

            '２～３行目を合計行身合計した詳細行２（請求金額を求める用）
            'マスターに供給するサービスコードと公費単位数は，２行目，３行目それぞれについて合計したものになる

            Dim Basic As BasicInfo = StyleInvoice.GetBasicInfo()
            ' The check reports failure by throwing. The Catch block below expects the exception's
            ' Data(1) to be a list whose first element is the failing public-expense number.
            StyleInvoice.CheckPublicExpenseCombination(Basic, di.GetServiceUnitage(), di.GetPublicExpenseServiceUnitage(1), di.GetPublicExpenseServiceUnitage(2), di.GetPublicExpenseServiceUnitage(3), 4)
            '全てPasしてたら戻す
            If Not IsNothing(mi1) Then Me.inm_Kouhi1_KasanTani_m1.BackColor = Color.White
            If Not IsNothing(mi2) Then Me.inm_Kouhi1_KasanTani_m2.BackColor = Color.White
            If Not IsNothing(mi3) Then Me.inm_Kouhi1_KasanTani_m3.BackColor = Color.White
            If Not IsNothing(mi1) Then Me.inm_Kouhi2_KasanTani_m1.BackColor = Color.White
            If Not IsNothing(mi2) Then Me.inm_Kouhi2_KasanTani_m2.BackColor = Color.White
            If Not IsNothing(mi3) Then Me.inm_Kouhi2_KasanTani_m3.BackColor = Color.White
            If Not IsNothing(mi1) Then Me.inm_Kouhi3_KasanTani_m1.BackColor = Color.White
            If Not IsNothing(mi2) Then Me.inm_Kouhi3_KasanTani_m2.BackColor = Color.White
            If Not IsNothing(mi3) Then Me.inm_Kouhi3_KasanTani_m3.BackColor = Color.White
        Catch exp As Exception
            '全赤くする
            Select Case CInt(CType(exp.Data(1), ArrayList)(0))
                Case 1
                    If Not IsNothing(mi1) Then Me.inm_Kouhi1_KasanTani_m1.BackColor = Color.Pink
                    If Not IsNothing(mi2) Then Me.inm_Kouhi1_KasanTani_m2.BackColor = Color.Pink
                    If Not IsNothing(mi3) Then Me.inm_Kouhi1_KasanTani_m3.BackColor = Color.Pink

                Case 2
                    If Not IsNothing(mi1) Then Me.inm_Kouhi2_KasanTani_m1.BackColor = Color.Pink
                    If Not IsNothing(mi2) Then Me.inm_Kouhi2_KasanTani_m2.BackColor = Color.Pink
                    If Not IsNothing(mi3) Then Me.inm_Kouhi2_KasanTani_m3.BackColor = Color.Pink

                Case 3
                    If Not IsNothing(mi1) Then Me.inm_Kouhi3_KasanTani_m1.BackColor = Color.Pink
                    If Not IsNothing(mi2) Then Me.inm_Kouhi3_KasanTani_m2.BackColor = Color.Pink
                    If Not IsNothing(mi3) Then Me.inm_Kouhi3_KasanTani_m3.BackColor = Color.Pink
            End Select
            Throw exp '再スロー
        End Try

    End Sub

    ''' <summary>
    '''   TurningExpenseCombination is checked and it changes an error.
    '''   否認時処理と公費の組み合わせは変換可能な組み合わせのためチェックして、エラーが発生した場合はエラーの公費から単位数を取り除く。
    ''' </summary>
    Private Sub TurningExpenseCombination(ByRef syoguksn As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.DetailInfo)
        ' This holds the number of units that the check reports as removable from the failing
        ' public expense.
        Dim P3SU As Long '取り外した単位数
        Dim P As Short 'Pがエラー発生した公費１，２，３どれかを示す
        Try
            ' A missing row ends the call here without validation. The exit happens inside the Try
            ' block, so the empty Finally block still runs.
            If IsNothing(syoguksn) Then
                Exit Sub
            End If
            Dim Basic As BasicInfo = StyleInvoice.GetBasicInfo()
            ' Unlike CheckPublicExpenseCombination, this validates one row's own values rather
            ' than a sum of three rows.
            StyleInvoice.CheckPublicExpenseCombination(Basic, syoguksn.GetServiceUnitage(), syoguksn.GetPublicExpenseServiceUnitage(1), syoguksn.GetPublicExpenseServiceUnitage(2), syoguksn.GetPublicExpenseServiceUnitage(3), 4)
        Catch exp As Exception
            ' Data(1) carries the failing slot (1 to 3) at index 0 and the removable units at
            ' index 1. For example, slot 2 holding 300 with 120 removable is stored back as 180.
            P = CType(exp.Data(1), IList)(0)
            P3SU = CType(exp.Data(1), IList)(1)
            'エラーの公費から取り除き可能な単位数を差し引く。
            syoguksn.SetPublicExpenseServiceUnitage(syoguksn.GetPublicExpenseServiceUnitage(P) - P3SU, P)
            ' The adjusted row is pushed back through StyleInvoice. The exception is not rethrown,
            ' so the caller continues as if the check had passed.
            StyleInvoice.UpdateDetailInfo(syoguksn)

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' サービスコードをマスターに登録するための行データを生成する
    ''' このコントロールではサービスコードごとに（単位数，公費単位数)を設定するが
    ''' マスター行数分の要素を持つリストを生成する
    ''' </summary>
    ''' <param name="i"></param>
    Private Sub SetSyoguksnMaster(ByVal i As Integer)

        '詳細行のサービスコードが同一でないことは、チェック済みなのでこの処理まで来ることはないはず
        Dim syoguksn_mst As DetailInfo = Nothing    '生成する入力行データ
        ' These lists come from StyleInvoice on each call, and i must be a valid index in all
        ' three of them.
        Dim H1, H2, H3 As IList
        H1 = StyleInvoice.GetDetailInfoListForSyoguksn(1)   '重度、中度、身体
        H2 = StyleInvoice.GetDetailInfoListForSyoguksn(2)   '重度、中度、夜間
        H3 = StyleInvoice.GetDetailInfoListForSyoguksn(3)   '重度、中度、深夜

        syoguksn_mst = Nothing
        ' The existing list is reused when present, so after this block each master list holds
        ' exactly one entry, for row i.
        If Not IsNothing(Me.masterInfoList(1)) Then
            Me.masterInfoList(1).Clear()
        Else
            Me.masterInfoList(1) = New ArrayList
        End If
        ' AndAlso skips the cast and the care-service lookup when the slot is empty. A filled row
        ' gets a new DetailInfo set from its care service, service units and the three
        ' public-expense unit values.
        If Not IsNothing(H1(i)) AndAlso Not IsNothing(CType(H1(i), DetailInfo).GetCareService()) Then
            syoguksn_mst = New DetailInfo
            syoguksn_mst.SetCareService(CType(H1(i), DetailInfo).GetCareService())
            syoguksn_mst.SetServiceUnitage(CType(H1(i), DetailInfo).GetServiceUnitage())
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H1(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H1(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H1(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        ' Nothing is added when the row is empty or has no care service, so each list keeps one
        ' element and the positions of the three lists stay aligned.
        Me.masterInfoList(1).Add(syoguksn_mst)

        syoguksn_mst = Nothing
        If Not IsNothing(Me.masterInfoList(2)) Then
            Me.masterInfoList(2).Clear()
        Else
            Me.masterInfoList(2) = New ArrayList
        End If
        ' This repeats the first row's handling for the second source list and masterInfoList(2).
        If Not IsNothing(H2(i)) AndAlso Not IsNothing(CType(H2(i), DetailInfo).GetCareService()) Then
            syoguksn_mst = New DetailInfo
            syoguksn_mst.SetCareService(CType(H2(i), DetailInfo).GetCareService())
            syoguksn_mst.SetServiceUnitage(CType(H2(i), DetailInfo).GetServiceUnitage())
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H2(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H2(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H2(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        Me.masterInfoList(2).Add(syoguksn_mst)

        syoguksn_mst = Nothing
        If Not IsNothing(Me.masterInfoList(3)) Then
            Me.masterInfoList(3).Clear()
        Else
            Me.masterInfoList(3) = New ArrayList
        End If
        ' This repeats the same handling for the third source list and masterInfoList(3).
        If Not IsNothing(H3(i)) AndAlso Not IsNothing(CType(H3(i), DetailInfo).GetCareService()) Then
            syoguksn_mst = New DetailInfo
            syoguksn_mst.SetCareService(CType(H3(i), DetailInfo).GetCareService())
            syoguksn_mst.SetServiceUnitage(CType(H3(i), DetailInfo).GetServiceUnitage())
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H3(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H3(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
            syoguksn_mst.SetPublicExpenseServiceUnitage(CType(H3(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
        End If
        Me.masterInfoList(3).Add(syoguksn_mst)

    End Sub

    ''' <summary>
    ''' 限度額管理に該当するサービスが含まれている条件で
    ''' 計画単位数が，管理施設種類に対する利用限度額を下回っている場合に真を返す
    ''' </summary>
    Private Function IsReCalcSyoguksn() As Boolean
        Dim posi As Integer                 '対象行
        Dim facType As String               '施設種類
        Dim UsrLimitAmount As Long          '利用限度額の最大単位数
        Dim mi1, mi2, mi3 As DetailInfo     '入力済み詳細情報
        Dim mt As TotalInfo                 '合計行情報

        ' The same selected index chooses both the total entry and the three detail rows.
        posi = Me.icmb_Code.SelectedIndex
        facType = ""
        UsrLimitAmount = 0

        mt = Me.totalInfoList(posi)
        mi1 = Me.detailInfoList(1)(posi)
        mi2 = Me.detailInfoList(2)(posi)
        mi3 = Me.detailInfoList(3)(posi)

        ' With facility-type detail present, each existing row's facility type is used to look up
        ' its own limit from the total entry. Otherwise only the first row is tested, against the
        ' limit shown on lbl_ILmtIn.
        If StyleInvoice.ExistsFacilityTypeSyoguksnDetail() Then
            If Not IsNothing(mi1) Then
                '１行目-------------------------------------------
                facType = mi1.GetCareService().GetSearchConfiguration.GetFacilityType() '1行目の施設種類を取得
                ' The method returns at the first row whose limit exceeds the planned units. For
                ' example, a limit of 20000 against 18000 planned gives True; equal values do not.
                UsrLimitAmount = mt.GetUnitsLimitAmountManagementFacilityType(facType)  '１行目の施設種類に対する限度額の単位数を取得
                '実行計画限度額を取得
                If UsrLimitAmount > CLng(Me.inm_IKeikakuTani.Value) Then
                    Return True
                End If
            End If

            If Not IsNothing(mi2) Then
                '２行目-------------------------------------------
                facType = mi2.GetCareService().GetSearchConfiguration.GetFacilityType() '2行目の施設種類を取得
                UsrLimitAmount = mt.GetUnitsLimitAmountManagementFacilityType(facType)  '２行目の施設種類に対する限度額の単位数を取得
                '実行計画限度額を取得
                If UsrLimitAmount > CLng(Me.inm_IKeikakuTani.Value) Then
                    Return True
                End If
            End If

            If Not IsNothing(mi3) Then
                '３行目-------------------------------------------
                facType = mi3.GetCareService().GetSearchConfiguration.GetFacilityType() '3行目の施設種類を取得
                UsrLimitAmount = mt.GetUnitsLimitAmountManagementFacilityType(facType)  '３行目の施設種類に対する限度額の単位数を取得
                '実行計画限度額を取得
                If UsrLimitAmount > CLng(Me.inm_IKeikakuTani.Value) Then
                    Return True
                End If
            End If
        Else
            If Not IsNothing(mi1) Then
                '１行目-------------------------------------------
                UsrLimitAmount = Me.lbl_ILmtIn.Text()   '最大の単位数を取得
                '実行計画限度額を取得
                If UsrLimitAmount > CLng(Me.inm_IKeikakuTani.Value) Then
                    Return True
                End If
            End If

        End If

        ' False is returned when no existing row's limit exceeds the planned units, and also when
        ' all the checked rows are empty.
        Return False
    End Function

End Class
End Namespace
