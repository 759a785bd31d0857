''' <summary>
''' Drives the export form over a small POS-B file that PosB writes into each test's work folder,
''' checking the load, the list of record kinds, the ordered grid and the CSV files of the export.
''' Load sets the file box and clicks the load button. Exports go through Answer with the dialog
''' answers in order: the folder choice, then Ok for each message. The texts of those messages come
''' back for checking.
''' </summary>
Public Class ExportTests
    Implements IDisposable

    Private ReadOnly dir As String = WorkFolder()
    Private ReadOnly frm As New FrmExport

    Public Sub New()
        frm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Close()
    End Sub

    ''' <summary>Ten keys of 4 bytes for each of five rows, from byte 23.</summary>
    Private Shared Function Keys(ParamArray values() As Integer) As Object()
        ' Value i goes at byte 23 + 4i, so Keys(105, 0, 42) gives 23, 105, 27, 0, 31, 42.
        Return values.SelectMany(Function(v, i) New Object() {23 + 4 * i, v}).ToArray
    End Function

    ''' <summary>Writes a POS-B file: the info record, three PLUs (one names tab 7), tab 7 on two
    ''' pages, tab 8 of type 4, tab 9 with no name and no page 2, and two employees.</summary>
    Private Function PosB() As String
        Dim file = IO.Path.Combine(dir, "POS-B")
        ' Each record starts with its kind and key text, followed by pairs of a byte position and
        ' a value. The PLUs lie in the order 999, 115, 105, which lets the grid test show the
        ' sorting.
        Dim recs = {
            Rec("001601 ", 23, "TIENDA DE PRUEBA".PadRight(24)),
            Rec("18999  ", 23, "Bebidas".PadRight(24), 47, "&BEBIDAS", 73, CShort(7)),
            Rec("18115  ", 23, "Coca, Cola".PadRight(24), 47, "COCA    ", 73, CShort(3), 83, CByte(1),
                103, CShort(-2), 111, CShort(5), 123, 1500, 127, 1400, 131, 1300),
            Rec("18105  ", 23, "Agua".PadRight(24), 47, "AGUA    ", 73, CShort(3), 159, CShort(12)),
            Rec("1407       1", Keys(105, 0, 42)),
            Rec("1407       2", Keys(900)),
            Rec("1408       4"),
            Rec("1409       1", Keys(7)),
            Rec("190001", 19, "0001", 23, "Juan Perez".PadRight(24), 47, "JUAN".PadRight(12), 75, CByte(2)),
            Rec("190002", 19, "0002", 23, "Gerente".PadRight(24), 47, "GERENTE".PadRight(12))}
        IO.File.WriteAllBytes(file, recs.SelectMany(Function(r) r).ToArray)
        Return file
    End Function

    Private Sub Load(file As String)
        frm.TxbPosSource.Text = file
        frm.BtnLoad.PerformClick()
    End Sub

    <Fact>
    Sub LoadShowsInfoKindsAndCount()
        Load(PosB())
        Assert.Equal("TIENDA DE PRUEBA".PadRight(24), frm.TxbPosSourceInfo.Text)
        ' Each tab counts once, though tab 7 has two pages. Tab 8 is not counted, and the info
        ' record appears in no entry.
        Assert.Equal({"Empleados - 2 Registros", "PLUs - 3 Registros", "Tableros - 2 Registros"}, frm.ChkListSource.Items.Cast(Of String))
        ' 7 = 3 PLUs + 2 tabs + 2 employees.
        Assert.Equal("7", frm.LblSrcRecCount.Text)
        Assert.Equal("", frm.ErrorProvSource.GetError(frm.TxbPosSource))
    End Sub

    <Fact>
    Sub LoadErrorsShowOnTheErrorProvider()
        Load(IO.Path.Combine(dir, "NoExiste"))
        Assert.Equal("Archivo no Encontrado!", frm.ErrorProvSource.GetError(frm.TxbPosSource))

        Dim part = IO.Path.Combine(dir, "Parcial")
        ' 300 zero bytes make a file that exists but does not load, so the error differs from the
        ' not-found one and the list stays empty.
        IO.File.WriteAllBytes(part, New Byte(299) {})
        Load(part)
        Assert.NotEqual("", frm.ErrorProvSource.GetError(frm.TxbPosSource))
        Assert.NotEqual("Archivo no Encontrado!", frm.ErrorProvSource.GetError(frm.TxbPosSource))
        Assert.Empty(frm.ChkListSource.Items)
    End Sub

    <Fact>
    Sub ChoosingAnEntryShowsItsTableOrdered()
        Load(PosB())
        frm.ChkListSource.SelectedItem = "Tableros - 2 Registros"
        Dim grid = frm.DGVSourcePlus
        Assert.Equal("2", frm.TxbCount.Text)
        ' Tab is an Int32 column, so the tabs sort as numbers. The PLUs below come back sorted
        ' although the file holds them as 999, 115, 105.
        Assert.Equal({"7", "9"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString))
        Assert.Equal("Bebidas".PadRight(24), grid.Rows(0).Cells(2).Value)

        frm.ChkListSource.SelectedItem = "PLUs - 3 Registros"
        Assert.Equal("3", frm.TxbCount.Text)
        Assert.Equal({"105  ", "115  ", "999  "}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value.ToString))
    End Sub

    <Fact>
    Sub ExportWritesCatalogsAndPresetsIntoTheChosenFolder()
        Load(PosB())
        Dim outDir = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Salida")).FullName
        For i = 0 To frm.ChkListSource.Items.Count - 1
            frm.ChkListSource.SetItemChecked(i, True)
        Next
        Dim texts = Answer(frm, Sub() frm.BtnExport.PerformClick(), ChooseFolder(outDir), AddressOf Ok)
        Assert.StartsWith("Proceso Completado!", texts.Single)

        ' The comma in "Coca, Cola" becomes ";", so the line keeps its ten fields; a PLU without
        ' prices shows 0 padded to the field's width.
        Assert.Equal({"105  ,Agua                    ,AGUA        ,0       ,0       ,0       ,0 ,012 ,3   ,1",
                      "115  ,Coca; Cola              ,COCA        ,1500    ,1400    ,1300    ,1 ,005 ,3   ,1",
                      "999  ,Bebidas                 ,&BEBIDAS    ,0       ,0       ,0       ,0 ,0   ,7   ,0"},
                     IO.File.ReadAllLines(IO.Path.Combine(outDir, "CatalogoPlus.csv")))
        ' Only 0001, the employee with a value at byte 75, is in the file, though the list counted
        ' two employees.
        Assert.Equal({"0001,JUAN        ,Juan Perez              ,2"}, IO.File.ReadAllLines(IO.Path.Combine(outDir, "CatalogoEmpleados.csv")))

        Dim blank = String.Join(",", Enumerable.Repeat("     ", 10))
        Dim tab7 = IO.File.ReadAllLines(IO.Path.Combine(outDir, "Preset07_Bebidas.csv"))
        Assert.Equal(10, tab7.Length)
        Assert.Equal("  105,     ,   42," & String.Join(",", Enumerable.Repeat("     ", 7)), tab7(0))
        Assert.Equal(blank, tab7(4))
        Assert.Equal("  900," & String.Join(",", Enumerable.Repeat("     ", 9)), tab7(5))
        Dim tab9 = IO.File.ReadAllLines(IO.Path.Combine(outDir, "Preset09_.csv"))
        Assert.Equal("    7," & String.Join(",", Enumerable.Repeat("     ", 9)), tab9(0))
        Assert.Equal(blank, tab9(5))
    End Sub

    <Fact>
    Sub PresetThatCannotBeWrittenIsReportedBeforeCompletion()
        Load(PosB())
        Dim outDir = IO.Directory.CreateDirectory(IO.Path.Combine(dir, "Salida")).FullName
        ' A folder bearing the preset's file name makes writing tab 9 fail. Its error message
        ' comes before the completion message, and tab 7 is still written.
        IO.Directory.CreateDirectory(IO.Path.Combine(outDir, "Preset09_.csv"))
        frm.ChkListSource.SetItemChecked(frm.ChkListSource.Items.IndexOf("Tableros - 2 Registros"), True)
        Dim texts = Answer(frm, Sub() frm.BtnExport.PerformClick(), ChooseFolder(outDir), AddressOf Ok, AddressOf Ok)
        Assert.Equal(2, texts.Count)
        Assert.StartsWith("SavePresets - ", texts(0))
        Assert.StartsWith("Proceso Completado!", texts(1))
        Assert.True(IO.File.Exists(IO.Path.Combine(outDir, "Preset07_Bebidas.csv")))
    End Sub

    <Fact>
    Sub CancellingTheFolderDialogWritesNothing()
        Load(PosB())
        frm.ChkListSource.SetItemChecked(1, True)
        ' Cancelling the folder choice ends the export with a single message and no CSV anywhere
        ' under the work folder.
        Dim texts = Answer(frm, Sub() frm.BtnExport.PerformClick(), AddressOf Cancel, AddressOf Ok)
        Assert.Equal({"Proceso Cancelado!"}, texts)
        Assert.Empty(IO.Directory.GetFiles(dir, "*.csv", IO.SearchOption.AllDirectories))
    End Sub
End Class
