' Reads records from the SKU database's dbo.SKU2 table by key prefix, decodes their hex-encoded
' fixed-width payloads and returns the results as DataSets of display tables. Each public Get
' method first calls its matching Prep method to rebuild the class-level DataSet and tables. It
' then checks that the SKU database exists, rewrites the shared connection string in Vars, fills a
' raw table and parses it into an "inf" table and, where present, a "mov" table. Most failures end
' in empty Catch blocks, so partial or empty tables can be returned. GetAllHouseAccounts also
' leaves a key index of its raw rows in Vars.idxHaData.
Imports System.Data.SqlClient

Public Class InterfaceGcRw

    ''' <summary>
    ''' Each group holds working state for one Get method: the DataSet, the raw query result and the
    ''' parsed tables. Each Prep method replaces them before use, so a DataSet returned earlier
    ''' keeps its own tables.
    ''' </summary>
    Private dsGcData As New DataSet
    Private dtGCInf As New DataTable
    Private dtGCMov As New DataTable
    Private dtGCData As New DataTable

    Private dsRwData As New DataSet
    Private dtRwMov As New DataTable
    Private dtRwInf As New DataTable
    Private dtRwData As New DataTable

    Private dsHaData As New DataSet
    Private dtHaData As New DataTable
    Private dtHaInf As New DataTable

    Public Function GetGCData(strCard As String) As DataSet

        ' Runs before the existence check so that the empty tables added on early return are
        ' fresh. Tables.Add rejects a table that still belongs to a DataSet returned by an earlier
        ' call.
        PrepGCDataTables()

        'Abort if no SKU database
        If Not (Vars.CheckDatabaseExists("SKU")) Then
            dsGcData.Tables.Add(dtGCInf)
            dsGcData.Tables.Add(dtGCMov)
            Return dsGcData
        End If

        ' Overwrites the shared connection string in Vars on every call, pointing it at
        ' Vars.mStrSKUServer; any code that reads Vars.mStrSKUConn afterwards sees this value.
        Vars.mStrSKUConn = "Server= " & Vars.mStrSKUServer & " ;uid=sa;pwd=YOUR_PASSWORD;database=SKU;Connection Timeout=30"
        Dim strKey As String
        Dim strDat As String
        Dim strSql As String
        Dim decVal As Decimal
        Dim decSal As Decimal
        Dim decPrev As Decimal
        Dim decLast As Decimal
        Dim decOut As Decimal
        Dim datAlta As DateTime
        Dim datMov As DateTime

        ' The LIKE prefix is "16", the card number, three spaces and "5". Every SKU_INDEX that
        ' starts that way matches, and rows come back in index order.
        strKey = "16" + strCard + "   5"
        ' CONVERT with style 2 returns the binary SKU_Record as a hex string without a 0x prefix,
        ' so each 8 characters parsed below stand for 4 bytes.
        strSql = "SELECT [SKU_INDEX],CONVERT(VARCHAR(MAX),SKU_Record,2),[ID_INDEX] FROM dbo.SKU2 WHERE [SKU_INDEX] LIKE @key ORDER BY [SKU_INDEX]"
        Try
            Using Conn As New SqlConnection(Vars.mStrSKUConn)
                Using cmd As New SqlCommand(strSql, Conn)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.AddWithValue("@key", strKey & "%")
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dtGCData)
                    End Using
                End Using
            End Using
            'SE esperan 24 registros. 1 de informacion y 23 de movimientos
            'VALOR REGISTRO
            'Credito inicial:00 00 00 00   00 00 00 00
            'ult. credito:  00 00 00 00   00 00 00 00
            'saldo previo:  00 00 00 00   00 00 00 00
            'saldo actual:  00 00 00 00   00 00 00 00
            'cashout        00 00 00 00   00 00 00 00 
            'Aplicado                               00 00 00 00
            'Expirado           

            'DATOS del registro principal 
            'Exp.significada en meses    Fecha de compra             Fecha de Activacion         Mixto:saldo encriptado caduco: saldo encriptado ap
            'saldo actual:  00 00 00 00   00 00 00 00                00 00 00 00                 00 00 00 00                 saldo encriptado     horas:ultima ac:minutos:ultima ac:usuario:estado cnt

            For Each dr In dtGCData.Rows

                'Saldo disponible
                strDat = dr(1)
                ' Each amount is 8 hex characters at a fixed offset, turned into a decimal string
                ' by Vars.ConvertPOSRHextoDec and divided by 100; for example, a converted "12345"
                ' becomes 123.45. A failed TryParse sets decVal to 0.
                strDat = strDat.Substring(56, 8)
                strDat = Vars.ConvertPOSRHextoDec(strDat, 4)
                Decimal.TryParse(strDat, decVal)
                decVal = decVal / 100
                decSal = decVal

                'Saldo previo 
                strDat = dr(1)
                strDat = strDat.Substring(64, 8)
                strDat = Vars.ConvertPOSRHextoDec(strDat, 4)
                Decimal.TryParse(strDat, decVal)
                decVal = decVal / 100
                decPrev = decVal

                'Ult acredito
                strDat = dr(1)
                strDat = strDat.Substring(72, 8)
                strDat = Vars.ConvertPOSRHextoDec(strDat, 4)
                Decimal.TryParse(strDat, decVal)
                decVal = decVal / 100
                decLast = decVal

                'Saldo efectivo
                strDat = dr(1)
                strDat = strDat.Substring(80, 8)
                strDat = Vars.ConvertPOSRHextoDec(strDat, 4)
                Decimal.TryParse(strDat, decVal)
                decVal = decVal / 100
                decOut = decVal

                'Fecha de compra
                strDat = dr(1)
                ' The date field is converted the same way, and its characters 3 to 8 then serve
                ' as two-digit year, month and day for DateSerial. A converted string shorter than
                ' 8 characters throws, which jumps to the outer Catch and skips this row and all
                ' later rows.
                strDat = strDat.Substring(48, 8)
                strDat = Vars.ConvertPOSRHextoDec(strDat, 4)
                datAlta = DateSerial(strDat.Substring(2, 2), strDat.Substring(4, 2), strDat.Substring(6, 2))

                'Agregamos la información antes de procesar los movimientos
                Dim drNew As DataRow = dtGCInf.NewRow
                drNew("num") = strCard
                drNew("saldo") = decSal
                drNew("saldoPrevio") = decPrev
                drNew("ultimoMov") = decLast
                drNew("cashout") = decOut
                drNew("fechaAlta") = datAlta
                dtGCInf.Rows.Add(drNew)

                Dim decMov As Decimal
                ' Movement slots are 16 hex characters each, an 8-character date followed by an
                ' 8-character amount, at offsets 88 through 472. That gives 25 slots and needs a
                ' 488-character record to read them all. Slots past the end of a shorter record
                ' throw and are skipped by the inner Catch.
                For offset As Integer = 88 To 472 Step 16
                    Try
                        strDat = dr(1)
                        strDat = strDat.Substring(offset, 16)
                        'manejamos el error al convertir la fecha
                        Dim pRec As String = Vars.ConvertPOSRHextoDec(strDat.Substring(0, 8), 4)
                        ' A zero date leaves datMov unchanged, so the movement takes the date of
                        ' the last slot that had one, or the default DateTime if none has yet.
                        If pRec <> "0" Then
                            datMov = DateSerial(pRec.Substring(2, 2), pRec.Substring(4, 2), pRec.Substring(6, 2))
                        End If
                        Decimal.TryParse(Vars.ConvertPOSRHextoDec(strDat.Substring(8, 8), 4), decMov)

                        ' Zero amounts, including failed parses, count as empty slots and are not
                        ' added; each added movement gets its id from the AutoIncrement column.
                        If decMov <> 0 Then
                            Dim mRw As DataRow = dtGCMov.NewRow
                            mRw("fecha") = datMov
                            mRw("importe") = decMov / 100
                            dtGCMov.Rows.Add(mRw)
                        End If
                    Catch ex As Exception

                    End Try
                Next
            Next
        Catch ex As Exception

        End Try

        ' Reached both on success and after a swallowed error, so partly filled tables can be
        ' returned.
        dsGcData.Tables.Add(dtGCInf)
        dsGcData.Tables.Add(dtGCMov)
        Return dsGcData

    End Function

    ''' <summary>
    ''' Returns a DataSet with one "inf" row of customer text and points and a "mov" table of
    ''' history entries, read from the first two records that match the card. When the database is
    ''' missing, the two tables come back empty.
    ''' </summary>
    Public Function GetRwData(strCard As String) As DataSet

        Try

            PrepRwDataTables()

            'Abort if no SKU database
            If Not (Vars.CheckDatabaseExists("SKU")) Then
                Exit Try
            End If

            Vars.mStrSKUConn = "Server= " & Vars.mStrSKUServer & " ;uid=sa;pwd=YOUR_PASSWORD;database=SKU;Connection Timeout=30"
            Dim strKey As String
            Dim strKey1 As String
            Dim strSql As String
            Dim strData As String

            ' Two prefixes, ending in "6" and "7", are matched. Ordering by SKU_INDEX puts the "6"
            ' records first, so Rows(0) is read as customer text and Rows(1) as points and
            ' history.
            strKey = "16" + strCard + "   6"
            strKey1 = "16" + strCard + "   7"
            strSql = "SELECT [SKU_INDEX],CONVERT(VARCHAR(MAX),SKU_Record,2),[ID_INDEX] FROM dbo.SKU2 WHERE [SKU_INDEX] LIKE @key OR [SKU_INDEX] LIKE @key1 ORDER BY [SKU_INDEX]"
            Using Conn As New SqlConnection(Vars.mStrSKUConn)
                Using cmd As New SqlCommand(strSql, Conn)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.AddWithValue("@key", strKey & "%")
                    cmd.Parameters.AddWithValue("@key1", strKey1 & "%")
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dtRwData)
                    End Using
                End Using
            End Using

            Dim pAcu As Decimal
            Dim pRed As Decimal
            Dim decVal As Decimal
            Dim datVal As DateTime

            'Se esperan 16 registros: 6 de datos personales y 10 de historial de movimientos.
            'Tienes 160 caracteres por monedero para ground zero,935 para acumulado y 936 para reducido
            If dtRwData.Rows.Count > 0 Then

                Try
                    'registro 1: Datos. obtener los datos en ascii
                    Dim strCust As String
                    strCust = Vars.HexToStr(dtRwData.Rows(0)(1))

                    'Registros 2 y 3: Puntos
                    strData = If(dtRwData.Rows.Count > 1, dtRwData.Rows(1)(1), "")
                    Try
                        Decimal.TryParse(Vars.ConvertPOSRHextoDec(strData.Substring(0, 8), 4), pAcu)
                    Catch ex As Exception
                    End Try
                    Try
                        Decimal.TryParse(Vars.ConvertPOSRHextoDec(strData.Substring(8, 8), 4), pRed)
                    Catch ex As Exception
                    End Try

                    'Guardar info personal y puntos
                    Dim dtUs As Data.DataRow
                    dtUs = dtRwInf.NewRow

                    ' Fixed-width fields of the decoded text go into the columns by index, in
                    ' PrepRwDataTables order: six 24-character fields, one 48-character field at
                    ' 96 and three 12-character notes, 228 characters in all. Shorter text makes a
                    ' Substring throw, and the whole info row is dropped.
                    dtUs(0) = strCard
                    dtUs(1) = strCust.Substring(0, 24)
                    dtUs(2) = strCust.Substring(24, 24)
                    dtUs(3) = strCust.Substring(48, 24)
                    dtUs(4) = strCust.Substring(72, 24)
                    dtUs(5) = strCust.Substring(96, 48)
                    dtUs(6) = strCust.Substring(144, 24)
                    dtUs(7) = strCust.Substring(168, 24)
                    dtUs(8) = strCust.Substring(192, 12)
                    dtUs(9) = strCust.Substring(204, 12)
                    dtUs(10) = strCust.Substring(216, 12)
                    ' Points are stored in hundredths; for example, pAcu 50000 and pRed 12000 give
                    ' compras 500, canjes 120 and puntos 380.
                    dtUs(11) = pAcu / 100
                    dtUs(12) = pRed / 100
                    dtUs(13) = (pAcu - pRed) / 100


                    dtRwInf.Rows.Add(dtUs)
                Catch ex As Exception
                End Try


                'Registros del transaccional
                Try
                    Dim pRec As String
                    ' History comes from the same second record; with fewer than two rows this
                    ' line throws and no movements are added.
                    strData = dtRwData.Rows(1)(1)

                    pRec = Vars.ConvertPOSRHextoDec(strData.Substring(0, 8), 4)
                    pRec = Vars.ConvertPOSRHextoDec(strData.Substring(8, 8), 4)

                    ' Fifteen 16-character slots run from offset 16 to 240. Unlike the GetGCData
                    ' layout, the amount is the first 8 characters and the date the last 8.
                    For offset As Integer = 16 To 240 Step 16

                        'Obtener la fecha
                        Try
                            ' Resetting decVal makes a slot that throws count as empty. datVal is
                            ' not reset, so a zero date keeps the previous slot's date.
                            decVal = 0
                            Dim strPart As String = strData.Substring(offset, 16)
                            pRec = Vars.ConvertPOSRHextoDec(strPart.Substring(8, 8), 4)
                            If pRec <> "0" Then
                                datVal = DateSerial(pRec.Substring(2, 2), pRec.Substring(4, 2), pRec.Substring(6, 2))
                            End If
                            Decimal.TryParse(Vars.ConvertPOSRHextoDec(strPart.Substring(0, 8), 4), decVal)
                        Catch ex As Exception
                        End Try

                        If decVal <> 0 Then
                            Dim mRw As DataRow = dtRwMov.NewRow
                            mRw("fecha") = datVal
                            mRw("importe") = decVal / 100
                            dtRwMov.Rows.Add(mRw)
                        End If

                    Next
                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception

        End Try

        dsRwData.Tables.Add(dtRwInf)
        dsRwData.Tables.Add(dtRwMov)
        Return dsRwData

    End Function

    ''' <summary>
    ''' Returns a DataSet with at most one "inf" row, built from the first two matching records: row
    ''' 0 as customer text and row 1 as rules text.
    ''' </summary>
    Public Function GetHaData(strNum As String) As DataSet

        Try

            PrepHaDataTables()

            'Abort if no SKU database
            If Not (Vars.CheckDatabaseExists("SKU")) Then
                Exit Try
            End If

            Vars.mStrSKUConn = "Server= " & Vars.mStrSKUServer & " ;uid=sa;pwd=YOUR_PASSWORD;database=SKU;Connection Timeout=30"
            ' The customer record key ends in four spaces and the rules record key in "0001"; both
            ' are matched as prefixes.
            Dim strKey As String = "16" + strNum + "    "
            Dim strKey1 As String = "16" + strNum + "0001"
            Dim strSql As String
            strSql = "SELECT [SKU_INDEX],CONVERT(VARCHAR(MAX),SKU_Record,2),[ID_INDEX] FROM dbo.SKU2 WHERE [SKU_INDEX] LIKE @key OR [SKU_INDEX] LIKE @key1 ORDER BY [SKU_INDEX]"

            ' "*" swaps in a query for every record that starts with "16" and ends in four spaces
            ' or "0001". The parameters are still added, but that text does not use them, and only
            ' its first two rows are read below.
            If strNum = "*" Then
                'se puede cargar toda la lista si el número es *
                strSql = "SELECT [SKU_INDEX],CONVERT(VARCHAR(MAX),SKU_Record,2),[ID_INDEX] FROM dbo.SKU2 WHERE LEFT(SKU_INDEX,2) IN ('16') AND (RIGHT(SKU_INDEX,4) IN ('    ') OR RIGHT(SKU_INDEX,4) IN ('0001')) ORDER BY [SKU_INDEX]"
            End If

            Using Conn As New SqlConnection(Vars.mStrSKUConn)
                Using cmd As New SqlCommand(strSql, Conn)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.AddWithValue("@key", strKey & "%")
                    cmd.Parameters.AddWithValue("@key1", strKey1 & "%")
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dtHaData)
                    End Using
                End Using
            End Using

            'Se esperan dos registros
            If dtHaData.Rows.Count > 0 Then
                Dim strCust As String
                Dim strRules As String

                strCust = Vars.HexToStr(dtHaData.Rows(0)(1))

                If dtHaData.Rows.Count > 1 Then
                    strRules = dtHaData.Rows(1)(1)
                Else
                    ' Without a rules record, a default of 468 hex characters (234 repeats of
                    ' "20") is used, so the Substring calls on the decoded rules text have enough
                    ' length.
                    strRules = String.Join("", Enumerable.Repeat("20", 234))
                End If


                strRules = Vars.HexToStr(strRules)

                'Guardar info personal y puntos
                Dim dtUs As Data.DataRow
                dtUs = dtHaInf.NewRow

                ' Values are written by column index in PrepHaDataTables order (id, num, nombre,
                ' calle, ciudad, celular, correo, info1, info2), so the index decides the column,
                ' not the order of the statements. The customer text must be at least 234
                ' characters long for the field at 218.
                dtUs(0) = strNum
                dtUs(1) = strCust.Substring(0, 24)
                dtUs(2) = strCust.Substring(24, 24)
                dtUs(3) = strCust.Substring(48, 24)
                dtUs(6) = strCust.Substring(72, 24)
                dtUs(4) = strCust.Substring(218, 16)

                dtUs(7) = strRules.Substring(0, 24)
                dtUs(5) = strRules.Substring(24, 40)
                dtHaInf.Rows.Add(dtUs)

            End If

        Catch ex As Exception

        End Try

        dsHaData.Tables.Add(dtHaInf)
        Return dsHaData

    End Function

    ''' <summary>
    ''' Returns every customer record in one "inf" table, each joined to its rules record through a
    ''' key index, with a running counter in the id column.
    ''' </summary>
    Public Function GetAllHouseAccounts(Optional strLada As String = "") As DataSet

        Try

            PrepHaDataTables()

            'Abort if no SKU database
            If Not (Vars.CheckDatabaseExists("SKU")) Then
                Exit Try
            End If

            Vars.mStrSKUConn = "Server= " & Vars.mStrSKUServer & " ;uid=sa;pwd=YOUR_PASSWORD;database=SKU;Connection Timeout=30"

            'Query para obtener los datos del cliente
            Dim strQry As String = "SELECT [SKU_INDEX],CONVERT(VARCHAR(MAX),SKU_Record,2),[ID_INDEX] FROM dbo.SKU2 WHERE LEFT(SKU_INDEX,2) IN ('16') AND (RIGHT(SKU_INDEX,4) IN ('    ') OR RIGHT(SKU_INDEX,4) IN ('0001')) ORDER BY [SKU_INDEX]"

            Using Conn As New SqlConnection(Vars.mStrSKUConn)
                Using cmd As New SqlCommand(strQry, Conn)
                    cmd.CommandType = CommandType.Text
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dtHaData)
                    End Using
                End Using
            End Using

            ' Indexes the raw rows by column 0 into the shared Vars.idxHaData, which the loop uses
            ' to find each rules record without another query; the index stays set after the
            ' method returns.
            Vars.idxHaData = Vars.BuildIndex(dtHaData, 0)

            strQry = "SKU_INDEX = LEFT(SKU_INDEX,2) IN ('16') AND RIGHT(SKU_INDEX,4) IN ('    ')"
            strQry = "SUBSTRING(SKU_INDEX, 1, 2) = '16'"
            ' Drops rows whose index ends in a space followed by "0001", which is how padded rules
            ' keys end, leaving the customer rows.
            strQry = "SKU_INDEX NOT LIKE '% 0001'"
            Dim query = dtHaData.Select(strQry, Nothing)
            ' CopyToDataTable throws when Select finds no rows; the outer Catch then returns the
            ' DataSet with an empty inf table.
            Dim dtNew As DataTable = query.CopyToDataTable
            Dim iCtr As Integer = 1

            For Each qRow As DataRow In dtNew.Rows

                Dim strId As String = qRow(0)
                ' Dropping the "16" prefix and trimming removes the padding and the four-space
                ' suffix; for example, a customer key built from "1234" gives back "1234".
                strId = strId.Substring(2).Trim

                ' Rebuilds the rules key: "1234" becomes "16", then "1234" plus twelve spaces,
                ' then "0001".
                Dim strKey As String = "16" & strId.PadRight(16, " ") & "0001"
                Dim strRules As String
                ' TryGetValue writes the matched row into the shared Vars.rwHaData, and a missing
                ' rules record falls back to the same default as in GetHaData.
                If Vars.idxHaData.TryGetValue(strKey, Vars.rwHaData) Then
                    strRules = Vars.rwHaData(1)
                Else
                    strRules = String.Join("", Enumerable.Repeat("20", 234))
                End If

                Dim strCust As String = Vars.HexToStr(qRow(1))
                strRules = Vars.HexToStr(strRules)

                'Guardar info personal y puntos
                Dim dtUs As DataRow
                dtUs = dtHaInf.NewRow
                ' The counter is right-aligned to six characters, so the first row's id is five
                ' spaces and "1". The column indexes here differ from GetHaData: the counter goes
                ' in id and the account number in num.
                dtUs(0) = iCtr.ToString.PadLeft(6, " ")
                dtUs(1) = strId.PadRight(10, " ")
                dtUs(2) = strCust.Substring(0, 24)
                dtUs(3) = strCust.Substring(24, 24)
                dtUs(4) = strCust.Substring(48, 24)
                dtUs(7) = strCust.Substring(72, 24)
                dtUs(5) = strCust.Substring(218, 16)

                dtUs(8) = strRules.Substring(0, 24)
                dtUs(6) = strRules.Substring(24, 40)
                dtHaInf.Rows.Add(dtUs)

                iCtr += 1
            
            Next

        Catch ex As Exception

        End Try

        dsHaData.Tables.Add(dtHaInf)
        Return dsHaData

    End Function


    ''' <summary>
    ''' Replaces the DataSet and all three tables with new ones, since a DataTable already added to
    ''' a returned DataSet cannot be added to another. The raw table is left without columns for
    ''' Fill to create.
    ''' </summary>
    Private Sub PrepGCDataTables()

        dsGcData = New DataSet
        dtGCData = New DataTable

        dtGCInf = New DataTable With {.TableName = "inf"}
        dtGCInf.Columns.Add("num", Type.GetType("System.String"))
        dtGCInf.Columns.Add("saldo", Type.GetType("System.Decimal"))
        dtGCInf.Columns.Add("saldoPrevio", Type.GetType("System.Decimal"))
        dtGCInf.Columns.Add("ultimoMov", Type.GetType("System.Decimal"))
        dtGCInf.Columns.Add("cashout", Type.GetType("System.Decimal"))
        dtGCInf.Columns.Add("fechaAlta", Type.GetType("System.DateTime"))

        dtGCMov = New DataTable With {.TableName = "mov"}
        dtGCMov.Columns.Add("id", Type.GetType("System.Int32"))
        dtGCMov.Columns.Add("fecha", Type.GetType("System.DateTime"))
        dtGCMov.Columns.Add("importe", Type.GetType("System.Decimal"))
        ' Column lookup by name is case-insensitive when there is no exact match, so "Id" finds
        ' the "id" column; ids start at 1 in each new table.
        dtGCMov.Columns("Id").AutoIncrement = True
        dtGCMov.Columns("Id").AutoIncrementSeed = 1
        dtGCMov.Columns("Id").AutoIncrementStep = 1

    End Sub

    ''' <summary>
    ''' Same reset as PrepGCDataTables; GetRwData relies on this column order when it writes values
    ''' by index.
    ''' </summary>
    Private Sub PrepRwDataTables()

        dsRwData = New DataSet
        dtRwData = New DataTable

        dtRwInf = New DataTable With {.TableName = "inf"}
        dtRwInf.Columns.Add("num", Type.GetType("System.String"))
        dtRwInf.Columns.Add("nombre", Type.GetType("System.String"))
        dtRwInf.Columns.Add("telefono", Type.GetType("System.String"))
        dtRwInf.Columns.Add("calle", Type.GetType("System.String"))
        dtRwInf.Columns.Add("ciudad", Type.GetType("System.String"))
        dtRwInf.Columns.Add("correo", Type.GetType("System.String"))
        dtRwInf.Columns.Add("persona1", Type.GetType("System.String"))
        dtRwInf.Columns.Add("persona2", Type.GetType("System.String"))
        dtRwInf.Columns.Add("nota1", Type.GetType("System.String"))
        dtRwInf.Columns.Add("nota2", Type.GetType("System.String"))
        dtRwInf.Columns.Add("nota3", Type.GetType("System.String"))
        dtRwInf.Columns.Add("compras", Type.GetType("System.Decimal"))
        dtRwInf.Columns.Add("canjes", Type.GetType("System.Decimal"))
        dtRwInf.Columns.Add("puntos", Type.GetType("System.Decimal"))

        dtRwMov = New DataTable With {.TableName = "mov"}
        dtRwMov.Columns.Add("id", Type.GetType("System.Int32"))
        dtRwMov.Columns.Add("fecha", Type.GetType("System.DateTime"))
        dtRwMov.Columns.Add("importe", Type.GetType("System.Decimal"))
        dtRwMov.Columns("Id").AutoIncrement = True
        dtRwMov.Columns("Id").AutoIncrementSeed = 1
        dtRwMov.Columns("Id").AutoIncrementStep = 1

    End Sub

    ''' <summary>
    ''' Used by both GetHaData and GetAllHouseAccounts, which write to these nine columns by index.
    ''' </summary>
    Private Sub PrepHaDataTables()

        dsHaData = New DataSet
        dtHaData = New DataTable

        dtHaInf = New DataTable With {.TableName = "inf"}
        dtHaInf.Columns.Add("id", Type.GetType("System.String"))
        dtHaInf.Columns.Add("num", Type.GetType("System.String"))
        dtHaInf.Columns.Add("nombre", Type.GetType("System.String"))
        dtHaInf.Columns.Add("calle", Type.GetType("System.String"))
        dtHaInf.Columns.Add("ciudad", Type.GetType("System.String"))
        dtHaInf.Columns.Add("celular", Type.GetType("System.String"))
        dtHaInf.Columns.Add("correo", Type.GetType("System.String"))
        dtHaInf.Columns.Add("info1", Type.GetType("System.String"))
        dtHaInf.Columns.Add("info2", Type.GetType("System.String"))

    End Sub

End Class
