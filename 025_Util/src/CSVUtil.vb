''' <summary>
''' Formats single values as CSV fields. The public overloads convert numbers with CStr and hand off
''' to four private builders, which first trim the text. The quoted builders wrap the text in double
''' quotes and double any embedded quote, so a"b becomes "a""b". The NonDoubleQuart builders emit
''' the text bare, without escaping. Non-End builders append a comma, while End builders add
''' nothing, so they suit the last column. Zero overloads keep 0, whereas Space overloads turn a
''' trimmed "0" into an empty field: ToCSVZero(0) gives "0", while ToCSVSpace(0) gives "", and
''' ToEndCSVNonDoubleQuartSpace(0) gives an empty string.
''' </summary>
Public Class CSVUtil

    Public Shared Function ToCSV(data As String) As String
        Return ToCSVString(data)
    End Function

    Public Shared Function ToCSVZero(data As Long) As String
        Return ToCSVString(CStr(data))
    End Function

    Public Shared Function ToCSVZero(data As Integer) As String
        Return ToCSVString(CStr(data))
    End Function

    Public Shared Function ToCSVZero(data As Short) As String
        Return ToCSVString(CStr(data))
    End Function

    Public Shared Function ToCSVSpace(data As Long) As String
        Return ToCSVString(CStr(data), False)
    End Function

    Public Shared Function ToCSVSpace(data As Integer) As String
        Return ToCSVString(CStr(data), False)
    End Function

    Public Shared Function ToCSVSpace(data As Short) As String
        Return ToCSVString(CStr(data), False)
    End Function

    Public Shared Function ToEndCSV(data As String) As String
        Return ToCSVEndString(data)
    End Function

    Public Shared Function ToEndCSVZero(data As Long) As String
        Return ToCSVEndString(CStr(data))
    End Function

    Public Shared Function ToEndCSVZero(data As Integer) As String
        Return ToCSVEndString(CStr(data))
    End Function

    Public Shared Function ToEndCSVZero(data As Short) As String
        Return ToCSVEndString(CStr(data))
    End Function

    Public Shared Function ToEndCSVSpace(data As Long) As String
        Return ToCSVEndString(CStr(data), False)
    End Function

    Public Shared Function ToEndCSVSpace(data As Integer) As String
        Return ToCSVEndString(CStr(data), False)
    End Function

    Public Shared Function ToEndCSVSpace(data As Short) As String
        Return ToCSVEndString(CStr(data), False)
    End Function

    Private Shared Function ToCSVString(data As String, Optional zeroMode As Boolean = True) As String
        Dim ret As String = Trim(data)
        If (Not zeroMode AndAlso ret.Equals("0")) Then
            Return """"","    ' "",
        Else
            Return """" & ret.Replace("""", """""") & ""","
        End If
    End Function

    Private Shared Function ToCSVEndString(data As String, Optional zeroMode As Boolean = True) As String
        Dim ret As String = Trim(data)
        If (Not zeroMode AndAlso ret.Equals("0")) Then
            Return """""" ' ""
        Else
            Return """" & ret.Replace("""", """""") & """"
        End If
    End Function

    Public Shared Function ToCSVNonDoubleQuart(data As String) As String
        Return ToCSVNonDoubleQuartString(data)
    End Function

    Public Shared Function ToCSVNonDoubleQuartZero(data As Long) As String
        Return ToCSVNonDoubleQuartString(CStr(data))
    End Function

    Public Shared Function ToCSVNonDoubleQuartZero(data As Integer) As String
        Return ToCSVNonDoubleQuartString(CStr(data))
    End Function

    Public Shared Function ToCSVNonDoubleQuartZero(data As Short) As String
        Return ToCSVNonDoubleQuartString(CStr(data))
    End Function

    Public Shared Function ToCSVNonDoubleQuartSpace(data As Long) As String
        Return ToCSVNonDoubleQuartString(CStr(data), False)
    End Function

    Public Shared Function ToCSVNonDoubleQuartSpace(data As Integer) As String
        Return ToCSVNonDoubleQuartString(CStr(data), False)
    End Function

    Public Shared Function ToCSVNonDoubleQuartSpace(data As Short) As String
        Return ToCSVNonDoubleQuartString(CStr(data), False)
    End Function

    Public Shared Function ToEndCSVNonDoubleQuart(data As String) As String
        Return ToCSVNonDoubleQuartEndString(data)
    End Function

    Public Shared Function ToEndCSVNonDoubleQuartZero(data As Long) As String
        Return ToCSVNonDoubleQuartEndString(CStr(data))
    End Function

    Public Shared Function ToEndCSVNonDoubleQuartZero(data As Integer) As String
        Return ToCSVNonDoubleQuartEndString(CStr(data))
    End Function

    Public Shared Function ToEndCSVNonDoubleQuartZero(data As Short) As String
        Return ToCSVNonDoubleQuartEndString(CStr(data))
    End Function

    Public Shared Function ToEndCSVNonDoubleQuartSpace(data As Long) As String
        Return ToCSVNonDoubleQuartEndString(CStr(data), False)
    End Function

    Public Shared Function ToEndCSVNonDoubleQuartSpace(data As Integer) As String
        Return ToCSVNonDoubleQuartEndString(CStr(data), False)
    End Function

    Public Shared Function ToEndCSVNonDoubleQuartSpace(data As Short) As String
        Return ToCSVNonDoubleQuartEndString(CStr(data), False)
    End Function


    Private Shared Function ToCSVNonDoubleQuartString(data As String, Optional zeroMode As Boolean = True) As String
        Dim ret As String = Trim(data)
        If (Not zeroMode AndAlso ret.Equals("0")) Then
            Return ","
        Else
            Return ret & ","
        End If
    End Function

    Private Shared Function ToCSVNonDoubleQuartEndString(data As String, Optional zeroMode As Boolean = True) As String
        Dim ret As String = Trim(data)
        If (Not zeroMode AndAlso ret.Equals("0")) Then
            Return ""
        Else
            Return ret
        End If
    End Function


End Class
