''' <summary>
''' The source lists and tables of the POS-B file and the helpers that only the exporter uses.
''' </summary>
Public Module VarsPOSB

    Public POSRSourceArray() As String
    Public lstSrcPlus As New List(Of String)
    Public lstSrcEmps As New List(Of String)
    Public lstSrcTabs As New List(Of String)
    Public lstSrcSKU As New List(Of String)
    Public lstSrcHAGF As New List(Of String)
    Public lstSrcTermNums As New List(Of String)
    Public lstSrcTerm As New List(Of String)
    Public lstSrcTab1 As New List(Of String)
    Public lstSrcTab2 As New List(Of String)
    Public dtPOSSourcePlus As DataTable
    Public dtPOSSourceTab As DataTable
    Public dtPOSSourceEmp As DataTable
    Public dtPOSSourceSKUs As DataTable
    Public dtPOSSourceHAGC As DataTable
    Public dtPOSSourceTerm As DataTable

    ''' <summary>
    ''' The reverse of HexToStr: "18" gives "3138".
    ''' </summary>
    Public Function StrToHex(ByVal strText As String) As String
        Return String.Concat(strText.Select(Function(c) AscW(c).ToString("X2")))
    End Function

    ''' <summary>
    ''' The hex of intCount bytes from byte intByte (counted from 1) of the record; "" past its end.
    ''' </summary>
    Public Function LeerPOStringHex(ByVal strRec As String, ByVal intByte As Integer, ByVal intCount As Integer) As String
        If strRec.Length < (intByte - 1 + intCount) * 2 Then Return ""
        Return strRec.Substring((intByte - 1) * 2, intCount * 2)
    End Function

    ''' <summary>
    ''' New, empty tables with the columns in the order that the Carga... subs fill them.
    ''' </summary>
    Public Sub PrepSourceDataTables()
        dtPOSSourcePlus = NewTable("PLU", "Long", "Short", "Price1", "Price2", "Price3", "Tax", "Bitmap", "Dept", "Rec", "Mod")
        dtPOSSourceTab = NewTable("Tab", "Rec", "Name")
        dtPOSSourceTab.Columns("Tab").DataType = GetType(Int32)
        dtPOSSourceEmp = NewTable("Emp", "Short", "Long", "ClassCode", "Rec")
        dtPOSSourceSKUs = NewTable("UPC", "Short", "Long", "ClassCode", "Rec")
        dtPOSSourceHAGC = NewTable("Cli", "Rec")
        dtPOSSourceTerm = NewTable("Term", "Name", "Rec")
    End Sub

    Private Function NewTable(ByVal ParamArray strCols() As String) As DataTable
        Dim dt As New DataTable
        For Each strCol As String In strCols
            dt.Columns.Add(strCol, GetType(String))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' The exporter's grid format, called before and after the grid is bound.
    ''' </summary>
    Public Sub FormatoDataGridView(ByVal dgv As DataGridView, ByVal blnAutoSize As Boolean, ByVal blnReadOnly As Boolean)
        dgv.AllowUserToAddRows = False
        dgv.ReadOnly = blnReadOnly
        dgv.RowHeadersVisible = False
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv.AllowUserToResizeRows = False
        If blnAutoSize Then
            dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            dgv.AutoResizeColumns()
        Else
            dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        End If
    End Sub

    ''' <summary>
    ''' The characters that a file name can't hold become "_".
    ''' </summary>
    Public Function ReplaceInvalidChars(ByVal strFile As String) As String
        For Each c As Char In IO.Path.GetInvalidFileNameChars.Concat("\/:*?""<>|")
            strFile = strFile.Replace(c, "_"c)
        Next
        Return strFile
    End Function

End Module
