Imports System.Reflection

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
                                           Dim text = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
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
                   Dim dialog As FolderBrowserDialog = f.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                   dialog.SelectedPath = path
                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    ''' <summary>A new temporary folder, made the working folder.</summary>
    Friend Function WorkFolder() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        IO.Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        Return dir
    End Function

End Module
