''' <summary>
''' Looks up card and account records on a database server and shows them on the form, with a button
''' that exports accounts to a CSV file. Each button handler first copies the server box into
''' Vars.mStrSKUServer and then calls one fetch method on the shared GetSKUDbData object. The
''' handler takes the first row of the returned "inf" table into text boxes, and where there is one
''' it binds the "mov" table to a grid styled by formatoDGV. Values are read by column name in one
''' handler and by position in the others, so the fetch results must keep that column order.
''' </summary>
Public Class FrmArgus_Pdv
    ''' <summary>
    ''' One data-access object, created with the form, serves every button handler.
    ''' </summary>
    Private GetSKUDbData As New InterfaceGcRw

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each assignment replaces the one before, so only the last of these four server values is
        ' left in the box when the form opens.
        TxbSKUSvr.Text = "server1.example,1450"
        TxbSKUSvr.Text = "posserver\sqlexpress,1433"
        TxbSKUSvr.Text = "server2.example,1433"
        TxbSKUSvr.Text = "192.168.0.15,1433"
        TxbCard.Text = "0210010000001999"
    End Sub

    Private Sub BtnGcLeer_Click(sender As Object, e As EventArgs) Handles BtnGcLeer.Click
        Dim mDs As DataSet
        Dim mDtInf As DataTable
        Dim mDtMov As DataTable
        'datos del la tarjeta
        Dim mDecSaldo, mDecSaldoAnt, mDecCashOut, mDecUltMov As Decimal
        Dim mStrFecAlta As New String(String.Empty)
        Dim mStrNum As New String(String.Empty)

        Vars.mStrSKUServer = TxbSKUSvr.Text     'el servidor de la BD
        ' The card number is passed as typed, with no trimming or validation.
        mDs = GetSKUDbData.GetGCData(TxbCard.Text)

        ' The empty tables let the row check and grid binding below run without failing when the
        ' returned DataSet has no tables at all.
        mDtInf = New DataTable
        mDtMov = New DataTable

        If mDs.Tables.Count > 0 Then
            mDtInf = mDs.Tables("inf")
            mDtMov = mDs.Tables("mov")

        End If

        ' With no row, the decimals stay 0 and the strings stay empty, so the boxes show 0.00 and
        ' blanks. A saldo of 1234.5 displays as 1,234.50 under "N2", with separators following the
        ' current culture.
        If mDtInf.Rows.Count > 0 Then
            mDecSaldo = mDtInf.Rows(0)("saldo")      'saldo
            mDecSaldoAnt = mDtInf.Rows(0)("saldoPrevio")     'saldo previo
            mDecCashOut = mDtInf.Rows(0)("cashout")  'cashout
            mDecUltMov = mDtInf.Rows(0)("ultimoMov")       'ultimo mov
            mStrFecAlta = mDtInf.Rows(0)("fechaAlta")     'fecha de alta
            mStrNum = mDtInf.Rows(0)("num")     'numero
        End If

        TxbSaldoGc.Text = mDecSaldo.ToString("N2")
        TxbSaldoAnt.Text = mDecSaldoAnt.ToString("N2")
        TxbCashOut.Text = mDecCashOut.ToString("N2")
        TxbUltMov.Text = mDecUltMov.ToString("N2")
        TxbFecAlta.Text = mStrFecAlta
        TxbNumGc.Text = mStrNum

        ' The grid is formatted once unbound and again after binding, because the "importe" column
        ' exists only once mDtMov is attached.
        DGVGcMovs.DataSource = Nothing
        formatoDGV(DGVGcMovs)
        DGVGcMovs.DataSource = mDtMov
        formatoDGV(DGVGcMovs)

    End Sub

    ''' <summary>
    ''' Reads a card record whose first "inf" row is taken strictly by position: columns 1 to 10
    ''' fill the ten text boxes and columns 11 to 13 hold purchases, redemptions and balance.
    ''' </summary>
    Private Sub BtnRwLeer_Click(sender As Object, e As EventArgs) Handles BtnRwLeer.Click
        Dim mDs As DataSet
        Dim mStrRowData0 As New String(String.Empty)
        Dim mStrRowData1 As New String(String.Empty)
        Dim mStrRowData2 As New String(String.Empty)
        Dim mStrRowData3 As New String(String.Empty)
        Dim mStrRowData4 As New String(String.Empty)
        Dim mStrRowData5 As New String(String.Empty)
        Dim mStrRowData6 As New String(String.Empty)
        Dim mStrRowData7 As New String(String.Empty)
        Dim mStrRowData8 As New String(String.Empty)
        Dim mStrRowData9 As New String(String.Empty)
        Dim mStrRowData10 As New String(String.Empty)
        Dim mDecCompras, mDecCanjes, mDecSaldo As Decimal

        Dim mDtInf As DataTable
        Dim mDtMov As DataTable

        Vars.mStrSKUServer = TxbSKUSvr.Text     'el servidor de la BD
        mDs = GetSKUDbData.GetRwData(TxbCard.Text)

        mDtInf = mDs.Tables("inf")
        mDtMov = mDs.Tables("mov")

        If mDtInf.Rows.Count > 0 Then
            ' Column positions must match the query's output order, since reordering columns would
            ' put values in the wrong boxes or fail the decimal conversions.
            mStrRowData0 = mDtInf.Rows(0)(0)
            mStrRowData1 = mDtInf.Rows(0)(1)
            mStrRowData2 = mDtInf.Rows(0)(2)
            mStrRowData3 = mDtInf.Rows(0)(3)
            mStrRowData4 = mDtInf.Rows(0)(4)
            mStrRowData5 = mDtInf.Rows(0)(5)
            mStrRowData6 = mDtInf.Rows(0)(6)
            mStrRowData7 = mDtInf.Rows(0)(7)
            mStrRowData8 = mDtInf.Rows(0)(8)
            mStrRowData9 = mDtInf.Rows(0)(9)
            mStrRowData10 = mDtInf.Rows(0)(10)

            mDecCompras = mDtInf.Rows(0)(11)     'compras
            mDecCanjes = mDtInf.Rows(0)(12)     'canjes
            mDecSaldo = mDtInf.Rows(0)(13)     'saldo

        End If

        TxbD01.Text = mStrRowData1
        TxbD02.Text = mStrRowData2
        TxbD03.Text = mStrRowData3
        TxbD04.Text = mStrRowData4
        TxbD05.Text = mStrRowData5
        TxbD06.Text = mStrRowData6
        TxbD07.Text = mStrRowData7
        TxbD08.Text = mStrRowData8
        TxbD09.Text = mStrRowData9
        TxbD10.Text = mStrRowData10

        TxbCompras.Text = mDecCompras.ToString("N2")
        TxbCanjes.Text = mDecCanjes.ToString("N2")
        TxbSaldoRw.Text = mDecSaldo.ToString("N2")

        ' The same two-pass formatting as the first grid applies here, so the "importe" style
        ' reaches the bound movement columns.
        DGVRwMovs.DataSource = Nothing
        formatoDGV(DGVRwMovs)
        DGVRwMovs.DataSource = mDtMov
        formatoDGV(DGVRwMovs)

    End Sub

    ''' <summary>
    ''' Looks up by the value in TxbNum rather than the card box, and returns a single "inf" table
    ''' with no movement grid.
    ''' </summary>
    Private Sub BtnHaLeer_Click(sender As Object, e As EventArgs) Handles BtnHaLeer.Click
        Dim mDs As DataSet
        Dim mStrRowData1 As New String(String.Empty)
        Dim mStrRowData2 As New String(String.Empty)
        Dim mStrRowData3 As New String(String.Empty)
        Dim mStrRowData4 As New String(String.Empty)
        Dim mStrRowData5 As New String(String.Empty)
        Dim mStrRowData6 As New String(String.Empty)
        Dim mStrRowData7 As New String(String.Empty)
        Dim mStrRowData8 As New String(String.Empty)

        Dim mDtInf As DataTable

        Vars.mStrSKUServer = TxbSKUSvr.Text     'el servidor de la BD
        mDs = GetSKUDbData.GetHaData(TxbNum.Text)

        mDtInf = mDs.Tables("inf")

        If mDtInf.Rows.Count > 0 Then
            ' The eight columns are read by position. Column 0 lands in mStrRowData1, so the boxes
            ' below show columns 1 to 7.
            mStrRowData1 = mDtInf.Rows(0)(0)
            mStrRowData2 = mDtInf.Rows(0)(1)
            mStrRowData3 = mDtInf.Rows(0)(2)
            mStrRowData4 = mDtInf.Rows(0)(3)
            mStrRowData5 = mDtInf.Rows(0)(4)
            mStrRowData6 = mDtInf.Rows(0)(5)
            mStrRowData7 = mDtInf.Rows(0)(6)
            mStrRowData8 = mDtInf.Rows(0)(7)

        End If

        TxbHaNombre.Text = mStrRowData2
        TxbHaCalle.Text = mStrRowData3
        TxbHaCiudad.Text = mStrRowData4
        TxbHaTelefono.Text = mStrRowData5
        TxbHaCorreo.Text = mStrRowData6
        TxbHaInfo1.Text = mStrRowData7
        TxbHaInfo2.Text = mStrRowData8

    End Sub


    ''' <summary>
    ''' Applies the same look to either movement grid, and is called both before and after binding.
    ''' Only the settings that depend on columns need the second call.
    ''' </summary>
    Sub formatoDGV(ByVal dgv As DataGridView)
        dgv.AllowUserToAddRows = False
        dgv.ReadOnly = False    'el unico value que queremos que se pueda modificar es si se cobro o no la documentacion
        dgv.RowHeadersVisible = False
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells  'el ancho de las columnas se ajuste al contenido
        dgv.RowTemplate.ReadOnly = False   'que las filas se puedan modificar segun lo mencionado arriba
        dgv.RowTemplate.Resizable = DataGridViewTriState.False      'que no se puedan ajustar manualmente las filas
        dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing   'hace que el valor de la siguiente linea sea utilizado
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect     'si se selecciona una celda, se selecciona esa fila completa
        dgv.AllowUserToResizeColumns = True  'que las columnas se puedan ajustar de ancho manualmente
        dgv.AllowUserToResizeRows = False   'que las filas NO se puedan ajustar de alto manualmente

        ' A new style object is made on each call, so the two grids never share one instance.
        Dim ColorFilasAlternadas = New DataGridViewCellStyle()

        ColorFilasAlternadas.BackColor = Color.GreenYellow
        dgv.AlternatingRowsDefaultCellStyle = ColorFilasAlternadas

        ' An "importe" value of 1500 shows as 1,500.00, right-aligned. Grids without that column
        ' skip both blocks.
        If dgv.Columns.Contains("importe") Then
            dgv.Columns("importe").DefaultCellStyle.Format = "N2"
        End If

        If dgv.Columns.Contains("importe") Then
            dgv.Columns("importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If

        ' The columns are sized to their content last, after the number format has changed the
        ' displayed text widths.
        dgv.AutoResizeColumns()
    End Sub

    Private Sub BtnHaCsv_Click(sender As Object, e As EventArgs) Handles BtnHaCsv.Click
        Dim mDs As DataSet
        Dim mDtInf As DataTable

        Vars.mStrSKUServer = TxbSKUSvr.Text     'el servidor de la BD
        ' The filter text is trimmed before it is passed, so stray spaces typed around it do not
        ' reach the query.
        mDs = GetSKUDbData.GetAllHouseAccounts(TxbLada.Text.Trim)

        mDtInf = mDs.Tables("inf")

        ' When the query returns no rows, this handler writes no file and shows no message.
        If mDtInf.Rows.Count > 0 Then
            Vars.DataTable_To_Text(mDtInf, "Clientes.csv", False, ",")


        End If
    End Sub
End Class
