' Stand-in for the code-table converter of the race-data SDK (outside code, not ours).
' FileName is a Shift_JIS CSV; each row starts with the table number and the code.
Public Class clsCodeConv
    Public Property FileName As String

    ' The given column (counted from 0) of the row for this table and code; "" when none.
    Public Function GetCodeName(ByVal table As String, ByVal code As String, ByVal column As Integer) As String
        For Each line As String In System.IO.File.ReadAllLines(FileName, System.Text.Encoding.GetEncoding("shift_jis"))
            Dim cols As String() = line.Split(","c)
            If cols.Length > column AndAlso cols(0) = table AndAlso cols(1) = code Then
                Return cols(column)
            End If
        Next
        Return ""
    End Function
End Class
