''' <summary>
''' Drives the forms as a person does: each modal window that opens while a click runs is
''' answered by the next handler, and the text of each message box is kept.
''' </summary>
Friend Module Ui

    Friend Function Answer(main As Form, click As Action, ParamArray handlers() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim n As Integer = 0
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f IsNot main AndAlso f.Visible AndAlso n < handlers.Length Then
                                           Dim text = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           If text IsNot Nothing Then texts.Add(text.GetValue(f))
                                           n += 1
                                           handlers(n - 1)(f)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        click()
        timer.Stop()
        Return texts
    End Function

    Friend Sub Ok(f As Form)
        f.DialogResult = DialogResult.OK
    End Sub

    Friend Sub Cancel(f As Form)
        f.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>In the folder dialog, picks the folder and clicks OK.</summary>
    Friend Function ChooseFolder(path As String) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As FolderBrowserDialog = f.GetType.GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                   dialog.SelectedPath = path
                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    ''' <summary>A 256-byte record: the head from byte 1, then pairs of a byte number (from 1)
    ''' and a value: text as ASCII; Integer, Short or Byte as a little-endian number.</summary>
    Friend Function Rec(head As String, ParamArray fields() As Object) As Byte()
        Dim b(255) As Byte
        fields = {1, head}.Concat(fields).ToArray
        For i = 0 To fields.Length - 1 Step 2
            Dim v = fields(i + 1)
            Dim bytes As Byte() = If(TypeOf v Is String, Text.Encoding.ASCII.GetBytes(v),
                                  If(TypeOf v Is Short, BitConverter.GetBytes(CShort(v)),
                                  If(TypeOf v Is Byte, {CByte(v)}, BitConverter.GetBytes(CInt(v)))))
            Array.Copy(bytes, 0, b, fields(i) - 1, bytes.Length)
        Next
        Return b
    End Function

    ''' <summary>A new temporary folder, made the working folder.</summary>
    Friend Function WorkFolder() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        IO.Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        Return dir
    End Function

End Module
