Imports System.Reflection

' アセンブリに関する情報 (kaigo_l.exe)
' The file Visual Basic keeps in My Project did not come with the part. VersionForm shows the
' product name from here (FileVersionInfo.ProductName); the version it shows is ApplicationInfo's.
' The program calls itself 簡易入力ソフト (menu title, notices).

<Assembly: AssemblyTitle("簡易入力ソフト")>
<Assembly: AssemblyProduct("簡易入力ソフト")>
