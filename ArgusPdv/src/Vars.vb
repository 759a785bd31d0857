''' <summary>
''' Shared values and the conversions that both Enlace and Exportar POS-B use.
''' </summary>
Public Module Vars

    Public mStrSKUServer As String
    Public mStrSKUConn As String
    Public idxHaData As Dictionary(Of String, DataRow)
    Public rwHaData As DataRow

    ''' <summary>
    ''' Each pair of hex digits becomes the character of that code: "3138" gives "18".
    ''' </summary>
    Public Function HexToStr(ByVal strHex As String) As String
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 0 To strHex.Length - 2 Step 2
            sb.Append(ChrW(Convert.ToInt32(strHex.Substring(i, 2), 16)))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The decimal text of the signed integer whose bytes the hex holds least significant first,
    ''' over the field's own width (1, 2 or 4 bytes, at most intBytes): "06310000" gives "12550"
    ''' and "FEFF" gives "-2". blnUnsigned reads it without sign. An empty hex gives "".
    ''' </summary>
    Public Function ConvertPOSRHextoDec(ByVal strHex As String, ByVal intBytes As Integer, Optional ByVal blnUnsigned As Boolean = False) As String
        If strHex = "" Then Return ""
        Dim intLen As Integer = Math.Min(strHex.Length \ 2, intBytes)
        Dim lngVal As Long = 0
        For i As Integer = intLen - 1 To 0 Step -1
            lngVal = lngVal * 256 + Convert.ToByte(strHex.Substring(i * 2, 2), 16)
        Next
        If Not blnUnsigned AndAlso lngVal >= (1L << (8 * intLen - 1)) Then lngVal -= (1L << (8 * intLen))
        Return lngVal.ToString
    End Function

    ''' <summary>
    ''' The rows keyed on the text of one column; where rows share a key the first stays.
    ''' </summary>
    Public Function BuildIndex(ByVal dt As DataTable, ByVal intCol As Integer) As Dictionary(Of String, DataRow)
        Dim idx As New Dictionary(Of String, DataRow)
        For Each rw As DataRow In dt.Rows
            Dim strKey As String = rw(intCol).ToString
            If Not idx.ContainsKey(strKey) Then idx.Add(strKey, rw)
        Next
        Return idx
    End Function

    ''' <summary>
    ''' One line a row, its values joined by the separator, with no header and no quoting.
    ''' </summary>
    Public Sub DataTable_To_Text(ByVal dt As DataTable, ByVal strFile As String, ByVal blnAppend As Boolean, ByVal strSep As String)
        Using sw As New IO.StreamWriter(strFile, blnAppend)
            For Each rw As DataRow In dt.Rows
                sw.WriteLine(String.Join(strSep, rw.ItemArray))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Asks the server in mStrSKUServer whether the database exists; False when it can't be reached.
    ''' </summary>
    Public Function CheckDatabaseExists(ByVal strDb As String) As Boolean
        Try
            Using Conn As New SqlClient.SqlConnection("Server= " & mStrSKUServer & " ;uid=sa;pwd=YOUR_PASSWORD;database=master;Connection Timeout=30")
                Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM sys.databases WHERE name = @name", Conn)
                    cmd.Parameters.AddWithValue("@name", strDb)
                    Conn.Open()
                    Return CInt(cmd.ExecuteScalar()) > 0
                End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
