' Checks a path before opening it as a CSV stream. The file must exist and have a .csv extension
' in any letter case, and then the subclass's CheckMasterFile rule must pass. A Shift_JIS reader
' is returned only after all three checks pass, and each failure is logged before it is thrown.
Option Explicit On 
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader

    Public MustInherit Class CSVFileLoader

        Public MustOverride Sub CheckMasterFile(ByVal filePath As String)

		''' <summary> CSVファイルを読み込むストリームリーダーを返します </summary>
		''' <param name="filePath">CSVファイルのパス</param>
		''' <returns>CSVファイルのストリームリーダー</returns>
		Public Function LoadFile(ByVal filePath As String) As System.IO.StreamReader
			If (Not (System.IO.File.Exists(filePath))) Then
				Dim notFoundException As New System.IO.FileNotFoundException(filePath + " ファイルが見つかりません。")
				LogUtil.WriteLog(notFoundException, "ファイルパス:" + filePath)
				Throw notFoundException
			End If
			Dim file As New System.IO.FileInfo(filePath)
			If (Not (file.Extension.ToLower().Equals(".csv"))) Then
				Dim exception2 As New InvalidFileException(filePath + " は CSV ファイルではありません。")
				LogUtil.WriteLog(exception2, "ファイルパス:" + filePath)
				Throw exception2
			End If
			' This runs after the generic checks, so subclass rules can assume an existing .csv
			' file. A throw here stops the reader from ever being opened, so no stream is left for
			' the caller to close.
			CheckMasterFile(filePath)
			' The federation's master files are Shift_JIS (code page 932).
			Return New System.IO.StreamReader(filePath, System.Text.Encoding.GetEncoding(932))
		End Function

	End Class

End Namespace
