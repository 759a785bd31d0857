Public Class EnlaceTests
    Implements IDisposable

    Private Const Card As String = "0210010000001000"
    Private Const Account As String = "6865550100"
    Private Const AccountWithoutRules As String = "6865550200"
    Private Shared ReadOnly Server As String = StartServer(withSku:=True)
    Private ReadOnly dir As String = WorkFolder()
    Private ReadOnly frm As New FrmArgus_Pdv

    Public Sub New()
        frm.Show()
        frm.TxbSKUSvr.Text = Server
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
    End Sub

    ''' <summary>Starts the SQL Server stand-in on a data folder of its own and returns the
    ''' server for the form's box; with SKU, its SKU2 holds the records of the tests.</summary>
    Private Shared Function StartServer(withSku As Boolean) As String
        Dim data = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)).FullName
        Dim server = "127.0.0.1," & SqlServerStandIn.StandIn.Start(0, data)
        If Not withSku Then Return server
        IO.File.WriteAllBytes(IO.Path.Combine(data, "SKU.db"), {})
        Using conn As New SqlClient.SqlConnection("Server=" & server & ";uid=sa;pwd=x;database=SKU")
            conn.Open()
            Dim create As New SqlClient.SqlCommand("CREATE TABLE dbo.SKU2 (SKU_INDEX TEXT, SKU_Record BINARY, ID_INDEX INTEGER)", conn)
            create.ExecuteNonQuery()
            ' Gift card: the date, balance, previous balance, last movement and cashout (cents),
            ' then slots of a date and an amount from byte 45; slot 24 is the last one read.
            Dim gift = Rec("", 25, 20250315, 29, 12550, 33, 10000, 37, 2550, 41, 500,
                           45, 20250301, 49, 10000, 53, 20250315, 57, 2550, 237, 20250320, 241, -50)
            ' Rewards: the customer's text fields, then the points and slots of an amount and a date.
            Dim customer = Rec("Maria Lopez".PadRight(24) & "6865550111".PadRight(24) & "Av Reforma 10".PadRight(24) &
                               "Mexicali".PadRight(24) & "maria@example.com".PadRight(48) & "Jose".PadRight(24) &
                               "Ana".PadRight(24) & "VIP".PadRight(12) & "Credito".PadRight(12) & "Nota3".PadRight(12))
            ' Purchases 15000 and redemptions 5000 in cents show as 150.00 and 50.00; the two
            ' slots give 30.00 and -10.00, each with the date that follows it.
            Dim points = Rec("", 1, 15000, 5, 5000, 9, 3000, 13, 20250310, 17, -1000, 21, 20250312)
            ' House accounts: name, street, city and info1, the phone at byte 219; the rules record
            ' holds info2 and the e-mail.
            Dim house = Rec("Ferreteria Norte".PadRight(24) & "Calle 5 No 20".PadRight(24) & "Mexicali".PadRight(24) &
                            "Credito 30 dias".PadRight(24), 219, "6865550199".PadRight(16))
            Dim rules = Rec("Cliente desde 2020".PadRight(24) & "compras@ferreteria.example".PadRight(40))
            Dim other = Rec("Taller Sur".PadRight(24) & "Calle 9".PadRight(24) & "Tijuana".PadRight(24) &
                            "Contado".PadRight(24), 219, "6645550100".PadRight(16))
            ' Index and record alternate. Each index is "16", a 16-character number and four more
            ' characters; the card's three records differ only in those last four, and an
            ' account's rules record has "0001" where its customer record has spaces.
            Dim records = {"16" & Card & "   5", gift, "16" & Card & "   6", customer, "16" & Card & "   7", points,
                           "16" & Account.PadRight(16) & "    ", house, "16" & Account.PadRight(16) & "0001", rules,
                           "16" & AccountWithoutRules.PadRight(16) & "    ", other}
            For i = 0 To records.Length - 1 Step 2
                Dim insert As New SqlClient.SqlCommand("INSERT INTO dbo.SKU2 VALUES (@index, @record, @id)", conn)
                insert.Parameters.AddWithValue("@index", records(i))
                insert.Parameters.AddWithValue("@record", records(i + 1))
                ' i \ 2 + 1 numbers the six records 1 to 6 in ID_INDEX, so the two house accounts
                ' get 4 and 6.
                insert.Parameters.AddWithValue("@id", i \ 2 + 1)
                insert.ExecuteNonQuery()
            Next
        End Using
        Return server
    End Function

    ''' <summary>
    ''' The values of one named column, row by row, so a grid can be compared with an array.
    ''' </summary>
    Private Shared Function Column(grid As DataGridView, name As String) As Object()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(name).Value).ToArray
    End Function

    <Fact>
    Sub GiftcardShowsBalancesAndMovements()
        frm.TxbCard.Text = Card
        frm.BtnGcLeer.PerformClick()
        ' The cents become amounts: 12550 gives 125.50, 10000 gives 100.00, 2550 gives 25.50 and
        ' 500 gives 5.00, each formatted with N2 in the current culture.
        Assert.Equal(125.5D.ToString("N2"), frm.TxbSaldoGc.Text)
        Assert.Equal(100D.ToString("N2"), frm.TxbSaldoAnt.Text)
        Assert.Equal(25.5D.ToString("N2"), frm.TxbUltMov.Text)
        Assert.Equal(5D.ToString("N2"), frm.TxbCashOut.Text)
        Assert.Equal(CStr(New Date(2025, 3, 15)), frm.TxbFecAlta.Text)
        Assert.Equal(Card, frm.TxbNumGc.Text)
        ' Only the three filled slots become movements, numbered 1 to 3, so the empty slots before
        ' the one at byte 237 add no rows; its amount of -50 gives -0.50.
        Assert.Equal(New Object() {1, 2, 3}, Column(frm.DGVGcMovs, "id"))
        Assert.Equal(New Object() {#3/1/2025#, #3/15/2025#, #3/20/2025#}, Column(frm.DGVGcMovs, "fecha"))
        Assert.Equal(New Object() {100D, 25.5D, -0.5D}, Column(frm.DGVGcMovs, "importe"))
    End Sub

    <Fact>
    Sub RewardsShowsCustomerPointsAndMovements()
        frm.TxbCard.Text = Card
        frm.BtnRwLeer.PerformClick()
        Assert.Equal({"Maria Lopez".PadRight(24), "6865550111".PadRight(24), "Av Reforma 10".PadRight(24), "Mexicali".PadRight(24),
                      "maria@example.com".PadRight(48), "Jose".PadRight(24), "Ana".PadRight(24), "VIP".PadRight(12),
                      "Credito".PadRight(12), "Nota3".PadRight(12)},
                     {frm.TxbD01.Text, frm.TxbD02.Text, frm.TxbD03.Text, frm.TxbD04.Text, frm.TxbD05.Text,
                      frm.TxbD06.Text, frm.TxbD07.Text, frm.TxbD08.Text, frm.TxbD09.Text, frm.TxbD10.Text})
        ' The balance is the difference of the two totals: 150.00 - 50.00 = 100.00.
        Assert.Equal(150D.ToString("N2"), frm.TxbCompras.Text)
        Assert.Equal(50D.ToString("N2"), frm.TxbCanjes.Text)
        Assert.Equal(100D.ToString("N2"), frm.TxbSaldoRw.Text)
        Assert.Equal(New Object() {#3/10/2025#, #3/12/2025#}, Column(frm.DGVRwMovs, "fecha"))
        Assert.Equal(New Object() {30D, -10D}, Column(frm.DGVRwMovs, "importe"))
    End Sub

    <Fact>
    Sub HouseAccountShowsCustomerAndRules()
        frm.TxbNum.Text = Account
        frm.BtnHaLeer.PerformClick()
        ' The rules record supplies the e-mail and info2; the rest comes from the customer record,
        ' with the phone read from byte 219.
        Assert.Equal({"Ferreteria Norte".PadRight(24), "Calle 5 No 20".PadRight(24), "Mexicali".PadRight(24), "6865550199".PadRight(16),
                      "compras@ferreteria.example".PadRight(40), "Credito 30 dias".PadRight(24), "Cliente desde 2020".PadRight(24)},
                     {frm.TxbHaNombre.Text, frm.TxbHaCalle.Text, frm.TxbHaCiudad.Text, frm.TxbHaTelefono.Text,
                      frm.TxbHaCorreo.Text, frm.TxbHaInfo1.Text, frm.TxbHaInfo2.Text})
    End Sub

    <Fact>
    Sub HouseAccountWithoutRulesShowsCustomerAndBlankRules()
        frm.TxbNum.Text = AccountWithoutRules
        frm.BtnHaLeer.PerformClick()
        Assert.Equal("Taller Sur".PadRight(24), frm.TxbHaNombre.Text)
        Assert.Equal("Contado".PadRight(24), frm.TxbHaInfo1.Text)
        ' With no "0001" record for this account, the fields it would give are spaces of their
        ' full width rather than empty strings.
        Assert.Equal(Space(40), frm.TxbHaCorreo.Text)
        Assert.Equal(Space(24), frm.TxbHaInfo2.Text)
    End Sub

    <Fact>
    Sub CrearCsvWritesEveryHouseAccount()
        ' The CSV button writes every house account into the work folder, whatever number is in
        ' the box.
        frm.BtnHaCsv.PerformClick()
        ' The first field counts the accounts, right-aligned in six characters, so it is 1 and 2
        ' and not their ID_INDEX values 4 and 6. Fields keep their padding, and the account
        ' without rules gets blanks of 40 and 24.
        Assert.Equal({"     1,6865550100,Ferreteria Norte        ,Calle 5 No 20           ,Mexicali                ,6865550199      ," &
                      "compras@ferreteria.example              ,Credito 30 dias         ,Cliente desde 2020      ",
                      "     2,6865550200,Taller Sur              ,Calle 9                 ,Tijuana                 ,6645550100      ," &
                      Space(40) & ",Contado                 ," & Space(24)},
                     IO.File.ReadAllLines(IO.Path.Combine(dir, "Clientes.csv")))
    End Sub

    <Fact>
    Sub UnknownCardsAndNumbersShowZerosAndEmptyBoxes()
        ' Neither number has any record in SKU2, so every box falls back to zero or empty text and
        ' both grids stay empty.
        frm.TxbCard.Text = "9999999999999999"
        frm.TxbNum.Text = "0000000000"
        frm.BtnGcLeer.PerformClick()
        frm.BtnRwLeer.PerformClick()
        frm.BtnHaLeer.PerformClick()
        Assert.Equal({0D.ToString("N2"), 0D.ToString("N2"), "", ""}, {frm.TxbSaldoGc.Text, frm.TxbCashOut.Text, frm.TxbFecAlta.Text, frm.TxbNumGc.Text})
        Assert.Equal(0, frm.DGVGcMovs.Rows.Count)
        Assert.Equal({"", 0D.ToString("N2")}, {frm.TxbD01.Text, frm.TxbSaldoRw.Text})
        Assert.Equal(0, frm.DGVRwMovs.Rows.Count)
        Assert.Equal({"", ""}, {frm.TxbHaNombre.Text, frm.TxbHaCorreo.Text})
    End Sub

    <Fact>
    Sub WithoutSkuDatabaseEveryReadShowsZerosAndBlanks()
        frm.TxbSKUSvr.Text = StartServer(withSku:=False)
        frm.TxbCard.Text = Card
        frm.TxbNum.Text = Account
        frm.BtnRwLeer.PerformClick()
        frm.BtnHaLeer.PerformClick()
        frm.BtnHaCsv.PerformClick()
        Assert.Equal({"", 0D.ToString("N2"), ""}, {frm.TxbD01.Text, frm.TxbSaldoRw.Text, frm.TxbHaNombre.Text})
        ' Without the database the CSV is not written at all.
        Assert.False(IO.File.Exists(IO.Path.Combine(dir, "Clientes.csv")))

        frm.BtnGcLeer.PerformClick()
        Assert.Equal({0D.ToString("N2"), 0D.ToString("N2"), ""}, {frm.TxbSaldoGc.Text, frm.TxbSaldoAnt.Text, frm.TxbNumGc.Text})
        Assert.Equal(0, frm.DGVGcMovs.Rows.Count)
        ' GetGCData still returns its inf and mov tables when the database is missing.
        Assert.Equal({"inf", "mov"}, New InterfaceGcRw().GetGCData(Card).Tables.Cast(Of DataTable).Select(Function(t) t.TableName))
    End Sub

End Class
