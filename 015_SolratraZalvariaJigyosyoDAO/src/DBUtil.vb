''' <summary>
''' Reads turn DBNull into an empty string, zero or the default Date. ToObj turns Nothing and
''' empty strings back into DBNull for writing.
''' </summary>
Public Class DBUtil
	''' <summary>
	''' オブジェクトのString値への変換を行う
	''' </summary>
	''' <param name="obj">String値かDBNull</param>
	''' <returns>String値(Whitespaceがトリムされています)
	''' 引数がDBNullだった場合には、string.emptyを返します</returns>
	Public Shared Function ToStr(ByVal obj As Object) As String
		If Not (TypeOf obj Is DBNull) Then
			' Only DBNull counts as empty here. The value is trimmed, so "  A " is returned as
			' "A".
			Return CType(obj, String).Trim
		Else
			Return String.Empty
		End If
	End Function

	''' <summary>
	''' オブジェクトのShort値への変換を行う
	''' </summary>
	''' <param name="obj">Short値かDBNull</param>
	''' <returns>Short値 
	''' 引数がDBNullだった場合には、0を返します</returns>
	Public Shared Function ToShort(ByVal obj As Object) As Short
		If Not (TypeOf obj Is DBNull) Then
			' CShort rounds fractions to the nearest even number, so 2.5 gives 2 and 3.5 gives
			' 4. Values outside -32768 to 32767 raise OverflowException.
			Return CShort(obj)
		Else
			Return 0
		End If
	End Function
	''' <summary>
	''' オブジェクトの整数値への変換を行う
	''' </summary>
	''' <param name="obj">整数値かDBNull</param>
	''' <returns>整数値
	''' 引数がDBNullだった場合には、0を返します</returns>
	Public Shared Function ToInt(ByVal obj As Object) As Integer
		If Not (TypeOf obj Is DBNull) Then
			Return CInt(obj)
		Else
			Return 0
		End If
	End Function

	''' <summary>
	''' オブジェクトの整数値への変換を行う
	''' </summary>
	''' <param name="obj">整数値かDBNull</param>
	''' <returns>整数値
	''' 引数がDBNullだった場合には、0を返します</returns>
	Public Shared Function ToLng(ByVal obj As Object) As Long
		If Not (TypeOf obj Is DBNull) Then
			Return CLng(obj)
		Else
			Return 0
		End If
	End Function

	''' <summary>
	''' オブジェクトのDate値への変換を行う
	''' </summary>
	''' <param name="obj">Date値かDBNull</param>
	''' <returns>Date値
	''' 引数がDBNullだった場合には、未定義のDate値を返します</returns>
	Public Shared Function ToDate(ByVal obj As Object) As DateTime
		If Not (TypeOf obj Is DBNull) Then
			Return CType(obj, DateTime)
		Else
			' Nothing for a DateTime is its default value, DateTime.MinValue, not a null.
			Return Nothing
		End If
	End Function

	''' <summary>
	''' オブジェクトをDBへセットできる形(DBNull,objectのどちらか)に変換する
	''' </summary>
	''' <param name="obj">格納対象のデータ</param>
	''' <returns>DBへセットできる形に変換されたデータ</returns>
	Public Shared Function ToObj(ByVal obj As Object) As Object
		' Both Nothing and "" become DBNull. A string of spaces is not equal to "" and is
		' stored as it is. Zero is also stored as it is.
		If Not obj Is Nothing AndAlso Not obj.Equals(String.Empty) Then
			Return obj
		Else
			Return DBNull.Value
		End If
	End Function

	''' <summary>
	''' オブジェクトの値への変換を行う(No用)
	''' </summary>
	''' <param name="obj">値かDBNull</param>
	''' <returns>String値 
	''' 引数がDBNullだった場合にはstring.emptyを返す</returns>
	Public Shared Function NoToStr(ByVal obj As Object) As String
		If Not (TypeOf obj Is DBNull) Then
			' Unlike ToStr, this does not trim and also accepts numbers, so 12 gives "12".
			Return CStr(obj)
		Else
			Return String.Empty
		End If
	End Function
End Class
