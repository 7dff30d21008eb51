''' <summary>
''' Hosts the editor in a window: loads the HTML file named on the command line, marks the title
''' once the content changes, and writes the edited HTML to standard output when the window closes.
''' </summary>
Module Program
    Private ReadOnly Tooltips As New Dictionary(Of String, String) From {
        {"LNGCUT", "Cut"}, {"LNGCOPY", "Copy"}, {"LNGPASTE", "Paste"}, {"LNGUNDO", "Undo"}, {"LNGREDO", "Redo"},
        {"LNGBOLD", "Bold"}, {"LNGITALIC", "Italic"}, {"LNGUNDERLINE", "Underline"}, {"LNGNUMBERING", "Numbering"},
        {"LNGBULLETS", "Bullets"}, {"LNGINSERTIMAGE", "Insert image"}, {"LNGHYPERLINK", "Hyperlink"}}

    <STAThread>
    Sub Main(ByVal args As String())
        Dim window As New Form With {.Text = "HTML editor", .Width = 640, .Height = 480}
        Dim editor As New WYSIWYGEditor.WYSIWYGEditor With {.Dock = DockStyle.Fill}
        window.Controls.Add(editor)
        editor.SetLanguageTranslator(Function(id) Tooltips(id))
        If args.Length > 0 Then editor.HTML = File.ReadAllText(args(0))
        ' Watching starts once the window is shown, after the editor has loaded the file.
        AddHandler window.Shown, Sub() AddHandler editor.ContentChanged, Sub() window.Text = "HTML editor *"
        AddHandler window.FormClosed, Sub() Console.WriteLine(editor.HTML)
        Application.Run(window)
    End Sub
End Module
