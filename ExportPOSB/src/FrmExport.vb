' Loads a POS-B binary file and turns it into uppercase hex text cut into 512-character records.
' Each record is routed by its leading hex marker into the shared tables and lists. LoadPosSource
' drives the parsing through the Carga methods, fills the checked list with per-category counts
' and leaves idxTab keyed on the tab table for SavePresets to read. Selecting a list item shows
' the matching table in the grid. Export walks the checked items and writes CSV files into the
' folder picked by GetFolder, so a successful load must come first.
Imports System.IO
Public Class FrmExport
    ''' <summary>
    ''' Total records across the counted lists from the last load, shown in LblSrcRecCount.
    ''' </summary>
    Private intCountSrc As Integer
    ''' <summary>
    ''' Error text from the last LoadPosSource call; loadFiles shows it on TxbPosSource when the
    ''' load returns False.
    ''' </summary>
    Private stErrProvSource As String
    ''' <summary>
    ''' One dialog reused for every export; GetFolder calls Reset first so earlier settings do not
    ''' carry over.
    ''' </summary>
    Dim op As New FolderBrowserDialog
    ''' <summary>
    ''' Export target folder, set by GetFolder and used as the prefix of every CSV path.
    ''' </summary>
    Dim strPath As String
    Private idxPlus As Dictionary(Of String, DataRow)
    ''' <summary>
    ''' After a load this is keyed on column 0 of dtPOSSourceTab, and SavePresets reads the tab
    ''' names from it. During the load it briefly indexes the '&amp;'-prefixed PLU rows instead.
    ''' </summary>
    Private idxTab As Dictionary(Of String, DataRow)
    ''' <summary>
    ''' Output slot for TryGetValue lookups on idxTab, shared by LoadPosSource and SavePresets.
    ''' </summary>
    Private rwPlu As DataRow = Nothing

    Private Sub FrmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxbPosSource.Text = "C:\POS\POS-B"
    End Sub

    Private Sub BtnLoad_Click(sender As Object, e As EventArgs) Handles BtnLoad.Click
        loadFiles()
    End Sub

    Sub loadFiles()
        ' A False result leaves the reason in stErrProvSource, which is shown next to the path
        ' box.
        If LoadPosSource(TxbPosSource.Text) = False Then
            ErrorProvSource.SetError(TxbPosSource, stErrProvSource)
        End If
    End Sub

    Public Function LoadPosSource(ByVal strPOS As String) As Boolean
        ' Every list, the grid and the checked list are cleared before anything else, so reloading
        ' never mixes old records with new ones, even when the file is missing.
        LoadPosSource = False
        lstSrcPlus.Clear()
        lstSrcEmps.Clear()
        lstSrcTabs.Clear()
        lstSrcSKU.Clear()
        lstSrcHAGF.Clear()
        lstSrcTermNums.Clear()
        lstSrcTerm.Clear()
        lstSrcTab1.Clear()
        lstSrcTab2.Clear()
        DGVSourcePlus.DataSource = Nothing
        ChkListSource.Items.Clear()
        ErrorProvSource.Clear()
        stErrProvSource = String.Empty
        If File.Exists(strPOS) Then
            Try
                Dim strTotal As String
                Dim lngTam As Int32
                Dim lngIni As Int32
                Dim strSRC As String
                Dim con As Integer = 0
                Dim strSep As String = ""
                ' Each byte becomes two uppercase hex characters, so the string is twice the file
                ' length. A 1024-byte file gives 2048 characters.
                strTotal = String.Join(strSep, File.ReadAllBytes(strPOS).Select(Of String)(Function(b As Byte) b.ToString("X2")).ToArray())
                lngTam = 512
                ' Sizes the array to one slot per 512-character chunk, which is 256 bytes. For
                ' 2048 characters, (2048-1)\512 = 3, giving slots 0 to 3.
                ReDim POSRSourceArray((Len(strTotal) - 1) \ lngTam)
                ' lngIni is 1-based, so it takes the values 1, 513, 1025 and 1537; Substring needs
                ' lngIni - 1.
                For lngIni = 1 To Len(strTotal) Step lngTam
                    POSRSourceArray(con) = strTotal.Substring(lngIni - 1, lngTam)
                    con += 1
                Next
                Dim c As Integer
                PrepSourceDataTables()
                ' Record numbers stored with each row and list entry are c + 1, so they are
                ' 1-based positions in the file.
                For c = 0 To POSRSourceArray.Length - 1


                    If POSRSourceArray(c).StartsWith(StrToHex("18")) Then
                        CargaSourcePLUaTabla(POSRSourceArray(c), c + 1)
                        lstSrcPlus.Add(POSRSourceArray(c) + "," + (c + 1).ToString)
                    ElseIf POSRSourceArray(c).StartsWith(StrToHex("14")) Then
                        CargaSourceTabaTabla(POSRSourceArray(c), c + 1)
                        ' The type flag read here must agree with the one CargaSourceTabaTabla
                        ' reads. Type 1 records go to both lstSrcTab1 and lstSrcTabs, type 2 only
                        ' to lstSrcTab2, and type 4 to neither list.
                        strSRC = HexToStr(LeerPOStringHex(POSRSourceArray(c), 12, 1))
                        Select Case strSRC
                            Case "1"
                                lstSrcTab1.Add(POSRSourceArray(c) + "," + (c + 1).ToString)
                            Case "2"
                                lstSrcTab2.Add(POSRSourceArray(c) + "," + (c + 1).ToString)
                        End Select
                        If Not (strSRC = "2" Or strSRC = "4") Then
                            lstSrcTabs.Add(POSRSourceArray(c) + "," + (c + 1).ToString)
                        End If
                    ElseIf POSRSourceArray(c).StartsWith(StrToHex("19")) Then
                        CargaSourceEmpaTabla(POSRSourceArray(c), c + 1)
                        lstSrcEmps.Add(POSRSourceArray(c) + "," + (c + 1).ToString)
                    ElseIf POSRSourceArray(c).StartsWith(StrToHex("001601 ")) Then
                        ' Takes the 48 hex characters starting at index 44 (24 bytes) of the
                        ' header record as the descriptive text.
                        TxbPosSourceInfo.Text = HexToStr(POSRSourceArray(c).Substring(44, 48))
                    End If
                Next
                ' PLU is a padded string, so this is a text sort. The table is replaced by the
                ' sorted copy, so later filters and exports see the sorted order.
                dtPOSSourcePlus.DefaultView.Sort = "PLU ASC"
                dtPOSSourcePlus = dtPOSSourcePlus.DefaultView.ToTable
                If lstSrcSKU.Count > 0 Then
                    ' The label prefixes built here ("SKUs", "Tableros", "PLUs", "Empleados"…) are
                    ' what the selection handler and ExportToCsv match on, so they must stay in
                    ' step.
                    ChkListSource.Items.Add("SKUs - " & lstSrcSKU.Count & " Registros")
                End If
                If lstSrcTabs.Count > 0 Then
                    ChkListSource.Items.Add("Tableros - " & lstSrcTabs.Count & " Registros")
                End If
                If lstSrcHAGF.Count > 0 Then
                    ChkListSource.Items.Add("Clientes/GiftCards - " & lstSrcHAGF.Count & " Registros")
                End If
                If lstSrcTerm.Count > 0 Then
                    ChkListSource.Items.Add("Terminales - " & lstSrcTerm.Count & " Registros")
                End If
                If lstSrcPlus.Count > 0 Then
                    ChkListSource.Items.Add("PLUs - " & lstSrcPlus.Count & " Registros")
                End If
                If lstSrcEmps.Count > 0 Then
                    ChkListSource.Items.Add("Empleados - " & lstSrcEmps.Count & " Registros")
                End If
                intCountSrc = lstSrcEmps.Count + lstSrcHAGF.Count + lstSrcPlus.Count + lstSrcSKU.Count + lstSrcTabs.Count + lstSrcTerm.Count
                LblSrcRecCount.Text = intCountSrc.ToString("##,##0")
                ' CopyToDataTable throws on an empty row array, so the clone keeps the schema when
                ' no Short value starts with '&'.
                Dim plusRows As DataRow() = dtPOSSourcePlus.Select("Short like '&%'")
                Dim plus As DataTable = dtPOSSourcePlus.Clone()
                If plusRows.Length > 0 Then plus = plusRows.CopyToDataTable()
                If plus.Rows.Count > 0 Then
                    idxTab = BuildIndex(plus, 8)
                Else
                    idxTab = New Dictionary(Of String, DataRow)
                End If
                Dim strTab As String
                For Each rw In dtPOSSourceTab.Rows()
                    ' Tab codes are padded to four characters so they match the keys BuildIndex
                    ' makes from column 8 of the PLU rows.
                    Dim codigo As String = rw(0).ToString().PadRight(4, " "c)
                    If idxTab.TryGetValue(codigo, rwPlu) Then
                        ' Copies column 1 of the matching PLU row into column 2 of the tab row;
                        ' SavePresets later reads that column as the preset name.
                        strTab = rwPlu(1)
                        rw(2) = strTab
                    End If
                Next
                ' Rebuilds idxTab on the tab table itself, replacing the PLU index that was only
                ' needed for the name copy above.
                idxTab = BuildIndex(dtPOSSourceTab, 0)
                Return True
            Catch ex As Exception
                ' Any exception during parsing, including one from chunk slicing, ends the load
                ' with the message kept for the error provider.
                LoadPosSource = False
                stErrProvSource = ex.Message
            End Try
        Else
            stErrProvSource = "Archivo no Encontrado!"
            Return False
        End If
    End Function

    Public Sub LoadSourceDGV(ByVal dt As DataTable, ByVal dgv As DataGridView)
        DGVSourcePlus.DataSource = Nothing
        If dt.Rows.Count > 0 Then
            ' The sort is applied to a local copy, so the table passed in keeps its own row order.
            dt.DefaultView.Sort = dt.Columns(0).ColumnName & " ASC"
            dt = dt.DefaultView.ToTable
        End If
        FormatoDataGridView(dgv, False, True)
        DGVSourcePlus.DataSource = dt
        FormatoDataGridView(dgv, True, True)
        ' Shows the number of rows bound to the grid.
        TxbCount.Text = dt.Rows.Count
    End Sub
    Public Sub CargaSourcePLUaTabla(ByVal strP As String, ByVal rec As String)
        Try
            Dim pBitMap As String
            Dim pOldBitMap As String
            Dim pPLU As String
            Dim pLong As String
            Dim pShort As String
            Dim pTax As String
            Dim pPrice1 As String
            Dim pPrice2 As String
            Dim pPrice3 As String
            Dim pDpto As String
            Dim pMod As String
            ' A blank five-character PLU marks an empty slot, and no row is added for it.
            pPLU = HexToStr(LeerPOStringHex(strP, 3, 5)).PadRight(5, " "c)
            If pPLU = "     " Then Exit Sub
            ' Commas become semicolons so the text cannot split fields in the comma-separated
            ' export.
            pLong = HexToStr(LeerPOStringHex(strP, 23, 24)).Replace(",", ";").PadRight(24, " "c)
            pShort = HexToStr(LeerPOStringHex(strP, 47, 8)).Replace(",", ";").PadRight(12, " "c)
            pBitMap = ConvertPOSRHextoDec(LeerPOStringHex(strP, 111, 2), 4, False)
            pOldBitMap = ConvertPOSRHextoDec(LeerPOStringHex(strP, 159, 2), 4, False)
            ' Falls back to the second bitmap field when the first is zero. A nonzero value such
            ' as "7" becomes "007 " after the padding below, while zero stays "0   ".
            If pBitMap = "0" Then
                pBitMap = pOldBitMap
            End If
            If pBitMap <> "0" Then
                pBitMap = pBitMap.PadLeft(3, "0"c)
            End If
            pBitMap = pBitMap.PadRight(4, " "c)
            pTax = ConvertPOSRHextoDec(LeerPOStringHex(strP, 83, 1), 4, False)
            pMod = ConvertPOSRHextoDec(LeerPOStringHex(strP, 103, 2), 4, False)
            ' Mod is reduced to a flag: "1" only when the field decodes to -2, otherwise "0". The
            ' next check forces it to "1" when the PLU's second or third character is '0', e.g.
            ' "10500".
            If pMod = "-2" Then
                pMod = "1"
            Else
                pMod = "0"
            End If
            If pPLU.Substring(1, 1) = "0" Or pPLU.Substring(2, 1) = "0" Then
                pMod = "1"
            End If
            If pTax = "" Then pTax = "0"
            pTax = pTax.PadRight(2, " "c)
            pPrice1 = ConvertPOSRHextoDec(LeerPOStringHex(strP, 123, 4), 4, False).PadRight(8, " "c)
            pPrice2 = ConvertPOSRHextoDec(LeerPOStringHex(strP, 127, 4), 4, False).PadRight(8, " "c)
            pPrice3 = ConvertPOSRHextoDec(LeerPOStringHex(strP, 131, 4), 4, False).PadRight(8, " "c)
            pDpto = ConvertPOSRHextoDec(LeerPOStringHex(strP, 73, 2), 4, False).PadRight(4, " ")
            Dim linea As DataRow
            linea = dtPOSSourcePlus.NewRow()
            linea("PLU") = pPLU
            linea("Long") = pLong.Replace(",", " ")
            linea("Short") = pShort.Replace(",", " ")
            linea("Price1") = pPrice1
            linea("Price2") = pPrice2
            linea("Price3") = pPrice3
            linea("Tax") = pTax
            linea("Bitmap") = pBitMap
            linea("Dept") = pDpto
            linea("Rec") = rec
            linea("Mod") = pMod
            dtPOSSourcePlus.Rows.Add(linea)
        Catch ex As Exception
            MsgBox("CargaSrcPLUaTabla - " + ex.Message)
        End Try
    End Sub
    Public Sub CargaSourceEmpaTabla(ByVal strP As String, ByVal rec As String)
        Try
            Dim pClerkKey As String = HexToStr(LeerPOStringHex(strP, 19, 4))

            ' Clerk keys "0002" and "0003" never get a row. The record is still counted in
            ' lstSrcEmps by the caller.
            If pClerkKey = "0002" Or pClerkKey = "0003" Then Exit Sub
            Dim linea As DataRow
            linea = dtPOSSourceEmp.NewRow()
            linea("Emp") = HexToStr(LeerPOStringHex(strP, 3, 4))
            linea("Short") = HexToStr(LeerPOStringHex(strP, 47, 12))
            linea("Long") = HexToStr(LeerPOStringHex(strP, 23, 24))
            linea("ClassCode") = ConvertPOSRHextoDec(LeerPOStringHex(strP, 75, 1), 4, False)
            linea("Rec") = rec
            dtPOSSourceEmp.Rows.Add(linea)
        Catch ex As Exception
            MsgBox("CargaSrcEmpaTabla - " + ex.Message)
        End Try

    End Sub
    Public Sub CargaSourceTabaTabla(ByVal strP As String, ByVal rec As String)
        Try
            Dim pType As String = HexToStr(LeerPOStringHex(strP, 12, 1))
            ' Skips types 2 and 4, the same filter LoadPosSource uses for lstSrcTabs, so this
            ' table and that list hold the same records.
            If pType = "2" Or pType = "4" Then Exit Sub
            Dim linea As DataRow
            linea = dtPOSSourceTab.NewRow()
            ' CInt throws on a non-numeric tab code; the catch then reports it and no row is
            ' added.
            linea("Tab") = CInt(HexToStr(LeerPOStringHex(strP, 3, 2)))
            linea("Rec") = rec
            dtPOSSourceTab.Rows.Add(linea)
        Catch ex As Exception
            MsgBox("CargaSrcTabaTabla - " + ex.Message)
        End Try
    End Sub
    Public Sub CargaSourceSKUaTabla(ByVal strP As String, ByVal rec As String)
        Try
            Dim linea As DataRow
            linea = dtPOSSourceSKUs.NewRow()
            linea("UPC") = HexToStr(LeerPOStringHex(strP, 3, 12))
            linea("Short") = HexToStr(LeerPOStringHex(strP, 95, 12))
            linea("Long") = HexToStr(LeerPOStringHex(strP, 23, 24))
            linea("ClassCode") = ConvertPOSRHextoDec(LeerPOStringHex(strP, 75, 1), 4, False)
            linea("Rec") = rec
            dtPOSSourceSKUs.Rows.Add(linea)
        Catch ex As Exception
            MsgBox("CargaSrcSKUaTabla - " + ex.Message)
        End Try
    End Sub
    Public Sub CargaSourceHAGCaTabla(ByVal strP As String, ByVal rec As String)
        Try
            Dim linea As DataRow
            linea = dtPOSSourceHAGC.NewRow()
            linea("Cli") = HexToStr(LeerPOStringHex(strP, 3, 4))
            linea("Rec") = rec
            dtPOSSourceHAGC.Rows.Add(linea)
        Catch ex As Exception
            MsgBox("CargaSrcHAGCaTabla - " + ex.Message)
        End Try
    End Sub
    Public Sub CargaSourceTermaTabla(ByVal strP As String, ByVal rec As String)
        Try
            Dim linea As DataRow
            linea = dtPOSSourceTerm.NewRow()
            linea("Term") = HexToStr(LeerPOStringHex(strP, 3, 4))
            linea("Name") = HexToStr(LeerPOStringHex(strP, 47, 12))
            linea("Rec") = rec
            dtPOSSourceTerm.Rows.Add(linea)
        Catch ex As Exception
            MsgBox("CargaSrcTermaTabla - " + ex.Message)
        End Try
    End Sub

    Private Sub ChkListSource_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ChkListSource.SelectedIndexChanged
        Dim par As String
        If ChkListSource.SelectedItem Is Nothing Then
            DGVSourcePlus.DataSource = Nothing
            Exit Sub
        End If
        par = ChkListSource.SelectedItem.ToString
        ' Dispatches on the label prefixes written by LoadPosSource; a new category needs both a
        ' label there and a case here.
        Select Case True
            Case par.StartsWith("PLU")
                LoadSourceDGV(dtPOSSourcePlus, DGVSourcePlus)
            Case par.StartsWith("SKU")
                LoadSourceDGV(dtPOSSourceSKUs, DGVSourcePlus)
            Case par.StartsWith("Tableros")
                LoadSourceDGV(dtPOSSourceTab, DGVSourcePlus)
            Case par.StartsWith("Empleados")
                LoadSourceDGV(dtPOSSourceEmp, DGVSourcePlus)
            Case par.StartsWith("Clientes")
                LoadSourceDGV(dtPOSSourceHAGC, DGVSourcePlus)
            Case par.StartsWith("Terminales")
                LoadSourceDGV(dtPOSSourceTerm, DGVSourcePlus)
            Case Else
                DGVSourcePlus.DataSource = Nothing
        End Select
    End Sub

    Private Sub BtnExport_Click(sender As Object, e As EventArgs) Handles BtnExport.Click
        ' The button stays disabled while the export runs on the UI thread, so it cannot be
        ' clicked again mid-export.
        BtnExport.Enabled = False
        ExportToCsv()
        BtnExport.Enabled = True
    End Sub

    Sub ExportToCsv()
        Dim clc
        If GetFolder() = True Then
            ' Only PLU, tab and employee items produce files. Other checked categories fall
            ' through the Select with nothing written.
            For Each clc In ChkListSource.CheckedItems
                Select Case True
                    Case clc.ToString.StartsWith("PLU")
                        ' A copy is trimmed, so the Rec column survives in the in-memory table
                        ' that the grid and later exports use.
                        Dim plus As DataTable = dtPOSSourcePlus.Copy

                        plus.Columns.Remove("Rec")
                        DataTable_To_Text(plus, strPath & "\CatalogoPlus.csv", False, ",")
                    ' "Tab" matches the "Tableros" label, and it writes one preset file per tab
                    ' record rather than a single catalog.
                    Case clc.ToString.StartsWith("Tab")
                        SavePresets()
                    Case clc.ToString.StartsWith("Emp")
                        Dim emp As DataTable = dtPOSSourceEmp.Copy
                        emp.Columns.Remove("Rec")
                        DataTable_To_Text(emp, strPath & "\CatalogoEmpleados.csv", False, ",")
                End Select
            Next
            ' Reported as complete even when individual writes showed their own error messages.
            MsgBox("Proceso Completado!" + vbCrLf + vbCrLf + "Archivos Exportados En:  " & strPath, vbInformation, "Exportar POS-B")
        Else
            MsgBox("Proceso Cancelado!", vbExclamation, "Exportar POS-B")
        End If
    End Sub


    Sub Save_presets_bgw()
        ' Runs SavePresets on the background worker through the DoWork handler; the progress and
        ' completion handlers do nothing.
        BGWPresets.RunWorkerAsync()
    End Sub
    Sub SavePresets()
        Dim dt As New DataTable
        Dim ContBase As Integer = 0
        Dim Cont As Integer = 0
        dt.Columns.Add("1", GetType(String))
        dt.Columns.Add("2", GetType(String))
        dt.Columns.Add("3", GetType(String))
        dt.Columns.Add("4", GetType(String))
        dt.Columns.Add("5", GetType(String))
        dt.Columns.Add("6", GetType(String))
        dt.Columns.Add("7", GetType(String))
        dt.Columns.Add("8", GetType(String))
        dt.Columns.Add("9", GetType(String))
        dt.Columns.Add("10", GetType(String))
        Dim preset1 As String
        Dim preset2 As String
        Dim val As String
        Dim postab1 As Integer
        Dim postab2 As Integer
        ' dt is reused for every tab and cleared at the start of each pass, so each file gets only
        ' its own ten rows.
        For Each VarTab As String In lstSrcTabs
            dt.Clear()
            Try
                ' Pairs the tab record with its type-1 and type-2 records by the first 8 hex
                ' characters (4 bytes). No match leaves that preset as an empty string.
                postab1 = lstSrcTab1.FindIndex(Function(x As String) x.StartsWith(VarTab.Substring(0, 8)))
                postab2 = lstSrcTab2.FindIndex(Function(x As String) x.StartsWith(VarTab.Substring(0, 8)))
                If postab1 <> -1 Then
                    preset1 = lstSrcTab1(postab1)
                Else
                    preset1 = ""
                End If
                If postab2 <> -1 Then
                    preset2 = lstSrcTab2(postab2)
                Else
                    preset2 = ""
                End If
                ContBase = 23
                Cont = 0
                ' Cont runs from 0 to 4, so this builds 5 rows of 10 values. Reading starts at
                ' offset 23 and steps by 4, so the last value starts at 23 + 49*4 = 219.
                Do                  'arma preset con registros para cada una de las 10 hileras
                    Dim rw As DataRow = dt.NewRow
                    For col As Integer = 1 To 10
                        val = ConvertPOSRHextoDec(LeerPOStringHex(preset1, ContBase, 4), 4, False)
                        ' Zero values are written as blanks, right-aligned in five characters like
                        ' the others.
                        If val = "0" Then val = ""
                        rw(col.ToString) = val.PadLeft(5, " "c)
                        ContBase += 4
                    Next
                    dt.Rows.Add(rw)
                    Cont += 1
                Loop While Cont <= 4
                ContBase = 23
                Cont = 0
                ' The same 5x10 layout is read from the second record, so rows 6 to 10 of the file
                ' come from preset2.
                Do                  'arma preset con registros para cada una de las 10 hileras
                    Dim rw As DataRow = dt.NewRow
                    For col As Integer = 1 To 10
                        val = ConvertPOSRHextoDec(LeerPOStringHex(preset2, ContBase, 4), 4, False)
                        If val = "0" Then val = ""
                        rw(col.ToString) = val.PadLeft(5, " "c)
                        ContBase += 4
                    Next
                    dt.Rows.Add(rw)
                    Cont += 1
                Loop While Cont <= 4
                Dim strTab As String
                Dim strName As String
                strTab = HexToStr(LeerPOStringHex(VarTab, 3, 2))
                ' idxTab here is the tab-table index built at the end of LoadPosSource. A missing
                ' name still writes the file, named "Preset<tab>_.csv".
                If idxTab.TryGetValue(CInt(strTab), rwPlu) Then
                    strName = rwPlu(2).ToString.Trim
                Else
                    strName = String.Empty
                End If
                Dim stPreset As String = "Preset" & strTab & "_" & strName & ".csv"
                ' The name text comes from record data, so characters not allowed in file names
                ' are replaced before the path is built.
                stPreset = ReplaceInvalidChars(stPreset)
                stPreset = strPath & "\" & stPreset
                DataTable_To_Text(dt, stPreset, False, ",")
            Catch ex As Exception
                MsgBox("SavePresets - " + ex.Message)
            End Try
        Next
    End Sub
    Private Sub BGWPresets_DoWork(ByVal sender As System.Object, _
                 ByVal e As System.ComponentModel.DoWorkEventArgs) _
                 Handles BGWPresets.DoWork
        SavePresets()
    End Sub
    Private Sub BGWPresets_ProgressChanged(ByVal sender As System.Object, _
                 ByVal e As System.ComponentModel.ProgressChangedEventArgs) _
                 Handles BGWPresets.ProgressChanged

    End Sub
    Private Sub BGWPresets_RunWorkerCompleted(ByVal sender As System.Object, _
                 ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
                 Handles BGWPresets.RunWorkerCompleted

    End Sub

    Function GetFolder() As Boolean
        GetFolder = False
        Dim carpeta As String = ""

        ' The default folder is created before the dialog opens, so the dialog can start there. On
        ' cancel strPath keeps this default and False is returned.
        strPath = "C:\SierraDocs\Pdv\Archivos\"
        IO.Directory.CreateDirectory(strPath)
        op.Reset()
        op.RootFolder = Environment.SpecialFolder.Desktop
        op.SelectedPath = strPath
        op.ShowNewFolderButton = True
        Dim r As DialogResult = op.ShowDialog()

        ' Yes is accepted as well as OK; either one replaces strPath with the chosen folder.
        If r = DialogResult.OK Or r = DialogResult.Yes Then
            carpeta = op.SelectedPath
            GetFolder = True
        Else
            Exit Function
        End If
        strPath = carpeta
        Return GetFolder
    End Function
 
End Class
