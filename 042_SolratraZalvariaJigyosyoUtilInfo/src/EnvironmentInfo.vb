Imports System.Management
Imports Microsoft.Win32

''' <summary>
''' 動作環境情報クラス
''' </summary>
''' <remarks>動作環境情報を管理する。
''' Singletonパターンのクラスです</remarks>
Public Class EnvironmentInfo

#Region "定数定義"

    ''' <summary> OS情報が Select * From Win32_OperatingSystem  </summary>
    ''' <remarks>ディスクプロパティ情報</remarks>
    Private Const OS_WQL As String = "Select * From Win32_OperatingSystem"

    ''' <summary> 通常のレジストリ取得用キー(IE) </summary>
    ''' <remarks></remarks>
    Private Const IE_REG_PATH As String = "SOFTWARE\Microsoft\Internet Explorer\"

    ''' <summary> OS情報取得キー </summary>
    ''' <remarks></remarks>
    Private Const KEY_OS_NAME As String = "Caption"                 ' OS名
    ''' <summary>
    ''' CSDVersion is the WMI service-pack text, which GetOSVersion appends after the numeric
    ''' Version property.
    ''' </summary>
    Private Const KEY_OS_VERSION As String = "CSDVersion"           ' OSバージョン

    ''' <summary> IEのバージョン情報 </summary>
    ''' <remarks></remarks>
    Private Const KEY_IE_VERSION As String = "Version"

    ''' <summary> 64bitOS時、ブラウザのバージョン情報が格納されているレジストリキー </summary>
    ''' <remarks></remarks>
    Public Const KEY_IE_VERSION_X64 As String = "svcVersion"

    ''' <summary> .Net Framework のバージョン情報 </summary>
    ''' <remarks></remarks>
    Private Const KEY_VERSION As String = "Version"

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' インスタンス
    ''' </summary>
    ''' <remarks>動作環境情報の唯一のインスタンスです</remarks>
    Private Shared info As New EnvironmentInfo

    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks>動作環境情報のインスタンスを生成します</remarks>
    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "インスタンス取得処理"

    ''' <summary>
    ''' インスタンス取得処理
    ''' </summary>
    ''' <remarks>
    ''' 動作環境情報のインスタンスを取得する
    ''' </remarks>
    ''' <returns>動作環境情報クラスの唯一のインスタンス</returns>
    Public Shared Function GetInstance() As EnvironmentInfo
        ' The same instance is returned on every call. Each query below is made afresh, since
        ' nothing is cached.
        Return info
    End Function

#End Region

#Region " OS名取得処理 "

    '----------------------------------------------------------------
    ' OS名取得処理
    '----------------------------------------------------------------
    Public Function GetOSName() As String
        Dim objWmiObjSearcher As ManagementObjectSearcher               ' オブジェクトサーチャー
        Dim objManagementObjectCollection As ManagementObjectCollection ' コレクション
        Dim version As String                                           ' バージョン情報

        version = Nothing
        objWmiObjSearcher = New ManagementObjectSearcher(OS_WQL)        ' OS情報抽出
        ' The Using blocks dispose the searcher and its result collection even when the loop
        ' returns early.
        Using objWmiObjSearcher

        ' コレクション生成
        objManagementObjectCollection = objWmiObjSearcher.Get()
        Using objManagementObjectCollection

        ' コレクション管理オブジェ取得
        Dim objManagementObj As ManagementBaseObject
        ' The loop returns the Caption of the first object it meets; any further objects are never
        ' read.
        For Each objManagementObj In objManagementObjectCollection

            Return CStr(objManagementObj(KEY_OS_NAME))

        Next
        End Using
        End Using

        ' This is reached only when the query yields no objects, and callers then get an empty
        ' string, not Nothing.
        Return ""

    End Function

#End Region

#Region " OSのバージョン取得処理 "

    '----------------------------------------------------------------
    ' OSのバージョン取得処理
    '----------------------------------------------------------------
    Public Function GetOSVersion() As String
        Dim objWmiObjSearcher As ManagementObjectSearcher               ' オブジェクトサーチャー
        Dim objManagementObjectCollection As ManagementObjectCollection ' コレクション

        objWmiObjSearcher = New ManagementObjectSearcher(OS_WQL)        ' OS情報抽出
        Using objWmiObjSearcher

        ' コレクション生成
        objManagementObjectCollection = objWmiObjSearcher.Get()
        Using objManagementObjectCollection

        ' コレクション管理オブジェ取得
        Dim objManagementObj As ManagementBaseObject
        For Each objManagementObj In objManagementObjectCollection

            ' The result is the numeric Version, a space, then the service-pack text, for example
            ' 6.1.7601 Service Pack 1. The & operator turns a missing part into an empty string.
            Return CStr(objManagementObj("Version")) & " " & CStr(objManagementObj(KEY_OS_VERSION))

        Next
        End Using
        End Using

        Return ""

    End Function

#End Region

#Region " IEバージョン取得処理 "

    '----------------------------------------------------------------
    ' IEバージョン取得処理
    '----------------------------------------------------------------
    Public Function GetIEVersion() As String

        Dim key As RegistryKey = Nothing

        Try
            ' The key is opened read-only under HKEY_LOCAL_MACHINE. A missing key ends the method
            ' with Nothing, and the Finally block still runs.
            key = Registry.LocalMachine.OpenSubKey(IE_REG_PATH, False)
            If key Is Nothing Then
                Return Nothing
            End If
            ' svcVersion is tried first, and Version only when it is absent. CStr of a missing
            ' value gives Nothing, which is what the check below tests.
            Dim version As String = CStr(key.GetValue(KEY_IE_VERSION_X64))

            ' 64bitOS下で取得できなかった場合、32bit版の取得を試行する
            If version Is Nothing Then
                version = CStr(key.GetValue(KEY_IE_VERSION))
            End If

            ' The value assigned to the function name is returned after the Finally block closes
            ' the key. It is Nothing when neither registry value exists.
            GetIEVersion = version
        Finally
            If key IsNot Nothing Then
                key.Close()
            End If
        End Try

    End Function

#End Region
End Class
