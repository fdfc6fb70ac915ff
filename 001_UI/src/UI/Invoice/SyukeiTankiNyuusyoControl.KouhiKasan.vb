' Builds fresh default copies of three families of invoice detail rows taken from StyleInvoice,
' storing each family in its own field array (defaultDetailInfoList, defaultTktDetailInfoList,
' defaultBaseUpDetailInfoList) under keys 1, 2 and 3. For each family, three source lists are
' fetched with the same keys 1 to 3 and walked together by position, bounded by the count of the
' key-1 list. Each source entry yields a new DetailInfo carrying only its service kind code,
' service unitage and the public-expense unitage for slots 1 to 3. A Nothing source entry still
' yields a blank DetailInfo, so every default list stays position-aligned with its source. The
' three blocks share no state with each other and differ only in which StyleInvoice getter they
' call and which field they fill.
Imports UI.Common.Const
Imports Common.Const
Imports Business.Invoice.Const
Imports Common.Util.StringUtil
Imports Common.Util
Imports Business.Common
Imports Business.Invoice
Imports Business.Invoice.TO
Imports UI.Common
Imports Support.Util
Imports Support.Service.Extend

Namespace UI.Invoice

    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        ''' <summary>
        ''' 公費項目セット
        ''' </summary>
        Private Sub KouhiKasanSet()

            '計上_公費項目セット 
            Dim syohizeiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1) '集計短期計上
            ' The key-2 and key-3 lists are read with the same counter as the key-1 list, so each
            ' must hold at least as many entries as the key-1 list.
            Dim syohizeiCutList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2) '集計短期計上過減
            Dim syohizeiTaxCutList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3) '集計短期計上外税過減

            ' Assigning new ArrayLists discards whatever an earlier call left under keys 1 to 3,
            ' so calling KouhiKasanSet again rebuilds these defaults from StyleInvoice instead of
            ' appending to them; no other key of the field is touched.
            Me.defaultDetailInfoList(1) = New System.Collections.ArrayList()
            Me.defaultDetailInfoList(2) = New System.Collections.ArrayList()
            Me.defaultDetailInfoList(3) = New System.Collections.ArrayList()

            ' Only the key-1 list sets the bound, and it must not be Nothing because its Count is
            ' read here; when it is empty, all three defaults stay empty and the other two lists
            ' are never read.
            For i As Integer = 0 To syohizeiList.Count - 1 Step 1
                ' New DetailInfo objects are made for every row, so the defaults hold objects
                ' separate from the ones StyleInvoice returned; any DetailInfo property not copied
                ' below keeps whatever value the DetailInfo constructor gives it.
                Dim detailInfoele0 As New DetailInfo
                Dim detailInfoele1 As New DetailInfo
                Dim detailInfoele2 As New DetailInfo
                'サービス種類
                If Not IsNothing(DirectCast(syohizeiList(i), DetailInfo)) Then
                    ' DirectCast passes Nothing through unchanged, so the IsNothing check skips
                    ' empty source positions; an entry that is not a DetailInfo would raise
                    ' InvalidCastException here instead.
                    detailInfoele0.SetServiceKindCode(DirectCast(syohizeiList(i), DetailInfo).GetServiceKindCode)
                End If
                If Not IsNothing(DirectCast(syohizeiCutList(i), DetailInfo)) Then
                    detailInfoele1.SetServiceKindCode(DirectCast(syohizeiCutList(i), DetailInfo).GetServiceKindCode)
                End If
                If Not IsNothing(DirectCast(syohizeiTaxCutList(i), DetailInfo)) Then
                    detailInfoele2.SetServiceKindCode(DirectCast(syohizeiTaxCutList(i), DetailInfo).GetServiceKindCode)
                End If
                '単位
                If Not IsNothing(DirectCast(syohizeiList(i), DetailInfo)) Then
                    ' Unitage is copied in a second pass after the kind codes; the order across
                    ' the three objects does not matter, because each object reads only its own
                    ' source entry.
                    detailInfoele0.SetServiceUnitage(DirectCast(syohizeiList(i), DetailInfo).GetServiceUnitage)
                End If
                If Not IsNothing(DirectCast(syohizeiCutList(i), DetailInfo)) Then
                    detailInfoele1.SetServiceUnitage(DirectCast(syohizeiCutList(i), DetailInfo).GetServiceUnitage)
                End If
                If Not IsNothing(DirectCast(syohizeiTaxCutList(i), DetailInfo)) Then
                    detailInfoele2.SetServiceUnitage(DirectCast(syohizeiTaxCutList(i), DetailInfo).GetServiceUnitage)
                End If
                ' Public-expense unitage is copied slot by slot, reading slot n from the source
                ' and writing it to the same slot n on the copy, for slots 1, 2 and 3.
                If Not IsNothing(DirectCast(syohizeiList(i), DetailInfo)) Then
                    '国連
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(syohizeiList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(syohizeiList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(syohizeiList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    ' The copy is appended only after all of its fields for this row are set, so
                    ' the default list never holds a half-filled entry.
                    Me.defaultDetailInfoList(1).Add(detailInfoele0)
                Else
                    ' A blank DetailInfo is still appended when the source entry is Nothing,
                    ' keeping index i of the default list aligned with index i of the source; for
                    ' example, a key-1 list of 4 entries whose third entry is Nothing gives a
                    ' default list of 4 whose third entry is blank.
                    Me.defaultDetailInfoList(1).Add(detailInfoele0)
                End If
                If Not IsNothing(DirectCast(syohizeiCutList(i), DetailInfo)) Then
                    '国連
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(syohizeiCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(syohizeiCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(syohizeiCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    ' Same rule for key 2: the filled copy goes in when the key-2 source entry
                    ' exists.
                    Me.defaultDetailInfoList(2).Add(detailInfoele1)
                Else
                    ' A blank entry goes in otherwise, so the key-2 default list always ends with
                    ' the same length as the key-1 source list.
                    Me.defaultDetailInfoList(2).Add(detailInfoele1)
                End If
                If Not IsNothing(DirectCast(syohizeiTaxCutList(i), DetailInfo)) Then
                    '国連
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(syohizeiTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(syohizeiTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(syohizeiTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    ' Same rule for key 3, filled from the key-3 source entry.
                    Me.defaultDetailInfoList(3).Add(detailInfoele2)
                Else
                    ' Blank entry again keeps key-3 positions aligned with the other two default
                    ' lists.
                    Me.defaultDetailInfoList(3).Add(detailInfoele2)
                End If
            Next

            '計上_公費項目セット 
            Dim tktSyohizeiList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1) '集計短期計上
            ' This block repeats the copying for the lists from GetDetailInfoListForTktSyoguksn;
            ' its key-2 and key-3 lists must likewise be at least as long as its key-1 list.
            Dim tktSyohizeiCutList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2) '集計短期計上過減
            Dim tktSyohizeiTaxCutList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3) '集計短期計上外税過減

            ' This reset is independent of the first block, so defaultTktDetailInfoList and
            ' defaultDetailInfoList may end up with different lengths.
            Me.defaultTktDetailInfoList(1) = New System.Collections.ArrayList()
            Me.defaultTktDetailInfoList(2) = New System.Collections.ArrayList()
            Me.defaultTktDetailInfoList(3) = New System.Collections.ArrayList()

            ' The bound is tktSyohizeiList.Count; a count of 0 leaves all three Tkt defaults as
            ' empty lists.
            For i As Integer = 0 To tktSyohizeiList.Count - 1 Step 1
                ' Separate objects per row here too, so editing a Tkt default never changes the
                ' objects StyleInvoice handed back.
                Dim detailInfoele0 As New DetailInfo
                Dim detailInfoele1 As New DetailInfo
                Dim detailInfoele2 As New DetailInfo
                'サービス種類
                If Not IsNothing(DirectCast(tktSyohizeiList(i), DetailInfo)) Then
                    ' The same Nothing check as the first block applies to each of the three Tkt
                    ' sources.
                    detailInfoele0.SetServiceKindCode(DirectCast(tktSyohizeiList(i), DetailInfo).GetServiceKindCode)
                End If
                If Not IsNothing(DirectCast(tktSyohizeiCutList(i), DetailInfo)) Then
                    detailInfoele1.SetServiceKindCode(DirectCast(tktSyohizeiCutList(i), DetailInfo).GetServiceKindCode)
                End If
                If Not IsNothing(DirectCast(tktSyohizeiTaxCutList(i), DetailInfo)) Then
                    detailInfoele2.SetServiceKindCode(DirectCast(tktSyohizeiTaxCutList(i), DetailInfo).GetServiceKindCode)
                End If
                '単位
                If Not IsNothing(DirectCast(tktSyohizeiList(i), DetailInfo)) Then
                    detailInfoele0.SetServiceUnitage(DirectCast(tktSyohizeiList(i), DetailInfo).GetServiceUnitage)
                End If
                If Not IsNothing(DirectCast(tktSyohizeiCutList(i), DetailInfo)) Then
                    detailInfoele1.SetServiceUnitage(DirectCast(tktSyohizeiCutList(i), DetailInfo).GetServiceUnitage)
                End If
                If Not IsNothing(DirectCast(tktSyohizeiTaxCutList(i), DetailInfo)) Then
                    detailInfoele2.SetServiceUnitage(DirectCast(tktSyohizeiTaxCutList(i), DetailInfo).GetServiceUnitage)
                End If
                ' Slots 1, 2 and 3 are copied one-to-one from the key-1 Tkt source entry.
                If Not IsNothing(DirectCast(tktSyohizeiList(i), DetailInfo)) Then
                    '国連
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    Me.defaultTktDetailInfoList(1).Add(detailInfoele0)
                Else
                    ' A blank entry keeps the Tkt key-1 default aligned with its source when the
                    ' entry is Nothing.
                    Me.defaultTktDetailInfoList(1).Add(detailInfoele0)
                End If
                If Not IsNothing(DirectCast(tktSyohizeiCutList(i), DetailInfo)) Then
                    '国連
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    Me.defaultTktDetailInfoList(2).Add(detailInfoele1)
                Else
                    ' A blank entry is added for key 2 when its Tkt source entry is Nothing.
                    Me.defaultTktDetailInfoList(2).Add(detailInfoele1)
                End If
                If Not IsNothing(DirectCast(tktSyohizeiTaxCutList(i), DetailInfo)) Then
                    '国連
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(tktSyohizeiTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    Me.defaultTktDetailInfoList(3).Add(detailInfoele2)
                Else
                    ' A blank entry is added for key 3 when its Tkt source entry is Nothing.
                    Me.defaultTktDetailInfoList(3).Add(detailInfoele2)
                End If
            Next

            '居宅・施設基本_公費項目セット 
            Dim SisetuBaseUpList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1) '施設基本集計短期計上
            ' The third block takes its rows from GetDetailInfoListForSisetuBaseUpksn and follows
            ' the same index alignment, so these key-2 and key-3 lists must be at least as long as
            ' SisetuBaseUpList.
            Dim SisetuBaseUpCutList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2) '施設基本集計短期過減計上
            Dim SisetuBaseUpTaxCutList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3) '施設基本集計短期計上外税過減

            ' This rebuilds defaultBaseUpDetailInfoList from scratch on every call, like the two
            ' fields above.
            Me.defaultBaseUpDetailInfoList(1) = New System.Collections.ArrayList()
            Me.defaultBaseUpDetailInfoList(2) = New System.Collections.ArrayList()
            Me.defaultBaseUpDetailInfoList(3) = New System.Collections.ArrayList()

            ' The bound is SisetuBaseUpList.Count; for example, 3 source entries give exactly 3
            ' entries in each of the three BaseUp defaults.
            For i As Integer = 0 To SisetuBaseUpList.Count - 1 Step 1
                Dim detailInfoele0 As New DetailInfo
                Dim detailInfoele1 As New DetailInfo
                Dim detailInfoele2 As New DetailInfo
                'サービス種類
                If Not IsNothing(DirectCast(SisetuBaseUpList(i), DetailInfo)) Then
                    ' Kind code is copied only from a non-Nothing source; otherwise the copy keeps
                    ' its constructor value.
                    detailInfoele0.SetServiceKindCode(DirectCast(SisetuBaseUpList(i), DetailInfo).GetServiceKindCode)
                End If
                If Not IsNothing(DirectCast(SisetuBaseUpCutList(i), DetailInfo)) Then
                    detailInfoele1.SetServiceKindCode(DirectCast(SisetuBaseUpCutList(i), DetailInfo).GetServiceKindCode)
                End If
                If Not IsNothing(DirectCast(SisetuBaseUpTaxCutList(i), DetailInfo)) Then
                    detailInfoele2.SetServiceKindCode(DirectCast(SisetuBaseUpTaxCutList(i), DetailInfo).GetServiceKindCode)
                End If
                '単位
                If Not IsNothing(DirectCast(SisetuBaseUpList(i), DetailInfo)) Then
                    detailInfoele0.SetServiceUnitage(DirectCast(SisetuBaseUpList(i), DetailInfo).GetServiceUnitage)
                End If
                If Not IsNothing(DirectCast(SisetuBaseUpCutList(i), DetailInfo)) Then
                    detailInfoele1.SetServiceUnitage(DirectCast(SisetuBaseUpCutList(i), DetailInfo).GetServiceUnitage)
                End If
                If Not IsNothing(DirectCast(SisetuBaseUpTaxCutList(i), DetailInfo)) Then
                    detailInfoele2.SetServiceUnitage(DirectCast(SisetuBaseUpTaxCutList(i), DetailInfo).GetServiceUnitage)
                End If
                ' The public-expense copy for slots 1 to 3 mirrors the first two blocks exactly.
                If Not IsNothing(DirectCast(SisetuBaseUpList(i), DetailInfo)) Then
                    '国連
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele0.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    Me.defaultBaseUpDetailInfoList(1).Add(detailInfoele0)
                Else
                    ' A blank entry preserves position when the BaseUp key-1 source entry is
                    ' Nothing.
                    Me.defaultBaseUpDetailInfoList(1).Add(detailInfoele0)
                End If
                If Not IsNothing(DirectCast(SisetuBaseUpCutList(i), DetailInfo)) Then
                    '国連
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele1.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    Me.defaultBaseUpDetailInfoList(2).Add(detailInfoele1)
                Else
                    ' A blank entry preserves position for key 2.
                    Me.defaultBaseUpDetailInfoList(2).Add(detailInfoele1)
                End If
                If Not IsNothing(DirectCast(SisetuBaseUpTaxCutList(i), DetailInfo)) Then
                    '国連
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(1), 1)
                    '公１
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(2), 2)
                    '公２
                    detailInfoele2.SetPublicExpenseServiceUnitage(DirectCast(SisetuBaseUpTaxCutList(i), DetailInfo).GetPublicExpenseServiceUnitage(3), 3)
                    Me.defaultBaseUpDetailInfoList(3).Add(detailInfoele2)
                Else
                    ' After this loop, each of the nine default lists built by this method holds
                    ' exactly as many entries as the key-1 source list of its own block.
                    Me.defaultBaseUpDetailInfoList(3).Add(detailInfoele2)
                End If
            Next

        End Sub

    End Class

End Namespace
