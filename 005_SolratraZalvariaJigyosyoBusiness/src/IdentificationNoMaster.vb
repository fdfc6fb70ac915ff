' Looks up invoice style records (IdentificationNo) from a table that one shared instance loads
' from the database on first use. The table is a SortedList keyed by the record number followed by
' its start month. GetIdentificationNo finds a row by that exact key.
' GetIdentificationNoFromStyleNo scans for the row whose style number matches and whose start and
' end months enclose the service month. Both methods carry the same load code and fill the same
' field, so whichever runs first loads the table for both. The partial class adds the style-number
' constants that callers pass in.
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO

''' <summary>
''' 	サービス種類様式管理マスタを管理するクラス
''' </summary>
Public Class IdentificationNoMaster

    ''' <summary>キャッシュ用テーブル</summary>
    Private identifications As SortedList

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>シングルトンパターンの為、外部クラスからはコンストラクタを呼び出せない</remarks>
    Private Sub New()
        ' Nothing marks the table as not yet loaded; both lookup methods test for it.
        identifications = Nothing
    End Sub

    ''' <summary>
    ''' インスタンス返却メソッド
    ''' </summary>
    ''' <returns>IdentificationNoMasterクラスのインスタンス</returns>
    ''' <remarks>唯一のインスタンスを返却する</remarks>
    Public Shared Function GetInstance() As IdentificationNoMaster
        Return singleton
    End Function

    ''' <summary>
    ''' シングルトンインスタンス用変数
    ''' </summary>
    ''' <remarks>唯一のインスタンスを作成する</remarks>
    Private Shared singleton As New IdentificationNoMaster


    ''' <summary>
    ''' サービス種類様式管理マスタを取得する
    ''' </summary>
    ''' <param name="identification">様式名</param>
    ''' <param name="startMonth">対象開始年月日</param>
    ''' <returns>サービス種類様式管理マスタTOのインスタンス</returns>
    Public Function GetIdentificationNo(ByVal identification As String, _
                                         ByVal startMonth As String) _
                                         As IdentificationNo
        ' An empty name returns Nothing before any database load; a Nothing argument throws at the
        ' Equals call.
        If identification.Equals(String.Empty) Then
            Return Nothing
        End If

        If identifications Is Nothing Then
            ' Rows go into a local list that is assigned only after every row is added, so a
            ' failed load leaves the field Nothing and the next call retries.
            Dim loaded As New SortedList

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim idDao As IIdentificationNoMasterDAO = ControlMasterDAOFactory. _
                                GetIdentificationNoMasterDAO()

                Dim list As IList = idDao.FindAllIdentificationNo(conn)

                For Each id As IdentificationNo In list
                    ' The key joins number and start month as text; for example, "07" and "202104"
                    ' give "07202104". Two rows with the same key make SortedList.Add throw, and
                    ' that is wrapped as a BusinessException.
                    loaded.Add(id.GetNo() & id.GetStartMonth(), id)
                Next
                identifications = loaded
            Catch daoe As DAOException
                Throw daoe
            Catch ex As Exception
                '全ての例外はシステムエラーへ
                LogUtil.WriteLog(ex)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End If

        ' The non-generic SortedList indexer returns Nothing for a missing key, so an unknown
        ' name, or a start month that is not exactly a stored start, gives Nothing rather than an
        ' error.
        Return identifications.Item(identification + startMonth)
    End Function

    ''' <summary>
    ''' サービス種類様式管理マスタを取得するメソッド
    ''' </summary>
    ''' <param name="styleNo">様式No</param>
    ''' <param name="serviceMonth">サービス提供年月</param>
    ''' <returns>サービス種類様式管理マスタTOのインスタンス</returns>
    Public Function GetIdentificationNoFromStyleNo(ByVal styleNo As String, _
                                         ByVal serviceMonth As String) _
                                         As IdentificationNo

        ' Same lazy load as in GetIdentificationNo; after either method has run, this block is
        ' skipped.
        If identifications Is Nothing Then
            Dim loaded As New SortedList

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim idDao As IIdentificationNoMasterDAO = ControlMasterDAOFactory. _
                                GetIdentificationNoMasterDAO()

                Dim list As IList = idDao.FindAllIdentificationNo(conn)

                For Each id As IdentificationNo In list
                    loaded.Add(id.GetNo() & id.GetStartMonth(), id)
                Next
                identifications = loaded
            Catch daoe As DAOException
                Throw daoe
            Catch ex As Exception
                '全ての例外はシステムエラーへ
                LogUtil.WriteLog(ex)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End If

        ' Rows are visited in key order, number then start month as text, so the first row that
        ' passes wins when periods overlap.
        For i As Integer = 0 To identifications.Count - 1
            Dim id As IdentificationNo = identifications.GetByIndex(i)
            ' Start and end are inclusive and compared as strings, so months must have the same
            ' width to compare correctly.
            If id.GetStyleNo() = styleNo AndAlso id.GetStartMonth <= serviceMonth AndAlso id.GetEndMonth >= serviceMonth Then
                Return id
            End If
        Next

        ' Nothing means no row with this style number covers the service month.
        Return Nothing
    End Function

End Class

'''--------------------
'''  請求書様式のコード定数一覧
'''--------------------
'''<remarks>
'''  様式第１号（その１）
'''</remarks>
Partial Public Class IdentificationNoMaster
    '''<summary>様式第１号（その１）</summary>
    Public Const Style01 As String = "01"
    '''<summary>様式第１号（その２）</summary>
    Public Const Style021 As String = "03"
    '''<summary>様式第１号（その３）</summary>
    Public Const Style022 As String = "14"
    '''<summary>様式第１号（その４）</summary>
    Public Const Style012 As String = "26"
    '''<summary>様式第９（その６）</summary>
    Public Const Style023 As String = "27"
    '''<summary>様式第1号の2（その１）</summary>
    Public Const Style031 As String = "04"
    '''<summary>様式第1号の2（その２）</summary>
    Public Const Style032 As String = "15"
    '''<summary>様式第1号の3（その１）</summary>
    Public Const Style041 As String = "05"
    '''<summary>様式第1号の3（その２）</summary>
    Public Const Style042 As String = "16"
    '''<summary>様式第1号の4（その１）</summary>
    Public Const Style051 As String = "06"
    '''<summary>様式第1号の4（その２）</summary>
    Public Const Style052 As String = "17"
    '''<summary>様式第1号の5（その１）　（別表４　１を含む）</summary>
    '''<remarks>
    '''  別表４　２、別表４　３を含む
    '''</remarks>
    Public Const Style060 As String = "07"
    '''<summary>様式第1号の5（その２）　（１～６までの共通項目）</summary>
    Public Const Style061 As String = "18"
    '''<summary>様式第1号の5（その３の１）</summary>
    Public Const Style062 As String = "19"
    '''<summary>様式第1号の5（その４）</summary>
    Public Const Style063 As String = "20"
    '''<summary>様式第1号の5（その５）</summary>
    Public Const Style064 As String = "21"
    '''<summary>様式第1号の5（その６）</summary>
    Public Const Style065 As String = "22"
    '''<summary>様式第1号の5（その７）</summary>
    Public Const Style066 As String = "23"
    '''<summary>様式第1号の5（その８）（自立度低下防止加算　チェックシート）</summary>
    Public Const Style067 As String = "25"
    '''<summary>様式第１号の６（その１）</summary>
    Public Const Style071 As String = "12"
    '''<summary>様式第１号の６（その２）</summary>
    Public Const Style072 As String = "24"
    '''<summary>様式第９（その５）</summary>
    Public Const Style073 As String = "28"
    '''<summary>様式第2号</summary>
    Public Const Style08 As String = "08"
    '''<summary>様式第3号</summary>
    Public Const Style09 As String = "09"
    '''<summary>様式第9号</summary>
    '''<remarks>
    '''  下位の様式（様式９　（その１）～（その４）まで存在しない）
    '''</remarks>
    Public Const Style10 As String = "10"
    '''<summary>様式第11号</summary>
    Public Const Style11 As String = "11"
    '''<summary>様式第13号</summary>
    Public Const Style13 As String = "13"

End Class
