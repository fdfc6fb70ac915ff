' Keeps an office's care managers in a SortedList keyed by the care manager number joined to the
' commitment office number. The same manager can therefore appear once per office, and
' GetAllCareManagers returns the values in key order.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

    ''' <summary>
    ''' ケアマネージャ情報の一覧
    ''' </summary>
    Friend Class CareManagerList
        Implements ICareManagerList
        ''' <summary>ケアマネージャ一覧</summary>
        Private careManagers As SortedList

        Public Sub New()
            Me.careManagers = New SortedList
        End Sub

        ''' <summary>ケアマネージャ情報を返す</summary>
        ''' <returns>ケアマネージャ情報（List）</returns>
        Public Function GetAllCareManagers() As System.Collections.IList Implements ICareManagerList.GetAllCareManagers
            Return careManagers.GetValueList
        End Function

        ''' <summary>ケアマネージャ情報を追加する</summary>
        ''' <param name="careManager">ケアマネージャ情報</param>
        Public Sub AddCareManager(ByVal careManager As CareManager) Implements ICareManagerList.AddCareManager
            ' SortedList.Add throws ArgumentException when the same number-plus-office key is
            ' already present.
            careManagers.Add(careManager.GetCareManagerNo & careManager.GetCommitmentOfficeNo, careManager)
        End Sub

        ''' <summary>ケアマネージャ情報を削除する</summary>
        ''' <param name="careManager">ケアマネージャ情報</param>
        Public Sub RemoveCareManager(ByVal careManager As CareManager) Implements ICareManagerList.RemoveCareManager
            ' The key is rebuilt from the current values, so the office number must not have
            ' changed since the add. SortedList.Remove ignores a key it does not hold.
            careManagers.Remove(careManager.GetCareManagerNo & careManager.GetCommitmentOfficeNo)
        End Sub

        ''' <summary>登録されているケアマネージャー情報を全てクリアする</summary>
        Public Sub ClearAllCareManagers() Implements ICareManagerList.ClearAllCareManagers
            If Me.careManagers.Count.Equals(0) = False Then
                Me.careManagers.Clear()
            End If
        End Sub

    End Class
End Namespace
