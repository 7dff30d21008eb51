''' <summary>
''' Drives the editor the way a user would, through the buttons on its toolbar and the text box that
''' holds its markup, and checks the HTML that results in design and raw modes. Most tests start
''' from Hosted, which shows the editor on a form before setting HTML, so the content loads at once
''' rather than waiting for the editor to be ready. Edits select a range on Surface, which picks the
''' text box for the current Mode, then click a toolbar button found by name. Link and image prompts
''' are modal, so AnswerPrompt must arm its timer before the click that opens the prompt.
''' </summary>
Public Class WYSIWYGEditorTests

    ''' <summary>
    ''' Puts the editor on a shown form, so that its design editor gets a handle and reports InitComplete.
    ''' </summary>
    Private Shared Sub Host(ByVal editor As WYSIWYGEditor.WYSIWYGEditor)
        Dim form As New Form
        form.Controls.Add(editor)
        form.Show()
    End Sub

    Private Shared Function Hosted(ByVal html As String) As WYSIWYGEditor.WYSIWYGEditor
        Dim editor As New WYSIWYGEditor.WYSIWYGEditor
        Host(editor)
        ' Set after Host, so the design editor is ready and the value is applied at once instead
        ' of being held until InitComplete.
        editor.HTML = html
        Return editor
    End Function

    Private Shared Function Button(ByVal editor As WYSIWYGEditor.WYSIWYGEditor, ByVal name As String) As ToolStripItem
        ' Single throws unless the editor has exactly one ToolStrip; Items(name) matches the
        ' item's Name and gives Nothing for an unknown name, so Click would then fail.
        Return editor.Controls.OfType(Of ToolStrip)().Single().Items(name)
    End Function

    Private Shared Sub Click(ByVal editor As WYSIWYGEditor.WYSIWYGEditor, ByVal name As String)
        Button(editor, name).PerformClick()
    End Sub

    ''' <summary>
    ''' The text box that holds the markup in the editor's current mode.
    ''' </summary>
    Private Shared Function Surface(ByVal editor As WYSIWYGEditor.WYSIWYGEditor) As TextBox
        ' Raw mode edits a text box named txtRawHTML placed directly on the editor; design mode
        ' edits the only TextBox inside IEEditor.
        If editor.Mode = WYSIWYGEditor.EditMode.emRawHTML Then Return DirectCast(editor.Controls("txtRawHTML"), TextBox)
        Return editor.IEEditor.Controls.OfType(Of TextBox)().Single()
    End Function

    Private Shared Sub SelectText(ByVal editor As WYSIWYGEditor.WYSIWYGEditor, ByVal start As Integer, ByVal length As Integer)
        Surface(editor).Select(start, length)
    End Sub

    ''' <summary>
    ''' Answers the next prompt as a user would: types the answer and presses OK, or Cancel for Nothing.
    ''' </summary>
    Private Shared Sub AnswerPrompt(ByVal answer As String)
        ' A Windows Forms timer ticks on the UI thread, and the modal InputBox keeps pumping
        ' messages, so the tick runs while the prompt is open.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' The prompt is recognised as the first open form with an
                                   ' AcceptButton; the forms made by Host have none.
                                   Dim prompt As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) f.AcceptButton IsNot Nothing)
                                   ' The prompt may not be open yet; the timer tries again every
                                   ' 100 ms.
                                   If prompt Is Nothing Then Return
                                   ' Disposing stops the timer, so each call answers exactly one
                                   ' prompt.
                                   timer.Dispose()
                                   If answer Is Nothing Then
                                       ' Cancel makes InputBox return an empty string, which
                                       ' ExecCommand treats as no address, so the markup is left
                                       ' unchanged.
                                       prompt.CancelButton.PerformClick()
                                   Else
                                       prompt.Controls.OfType(Of TextBox)().Single().Text = answer
                                       prompt.AcceptButton.PerformClick()
                                   End If
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub HtmlInDesignModeLoadsOnceTheEditorIsReady()
        Dim editor As New WYSIWYGEditor.WYSIWYGEditor
        editor.HTML = "<p>first</p>"
        editor.HTML = "<p>pending</p>"
        ' Before the editor is hosted, HTML reads as empty and each assignment replaces the
        ' pending value, so only "<p>pending</p>" is loaded.
        Assert.Equal("", editor.HTML)
        Host(editor)
        Assert.Equal("<p>pending</p>", editor.HTML)
        editor.HTML = "<p>now</p>"
        Assert.Equal("<p>now</p>", editor.HTML)

        Dim kept As New WYSIWYGEditor.WYSIWYGEditor
        kept.IEEditor.LoadDocument("<p>kept</p>")
        ' An empty pending value does not replace content already loaded into IEEditor when the
        ' editor becomes ready.
        kept.HTML = ""
        Host(kept)
        Assert.Equal("<p>kept</p>", kept.HTML)
    End Sub

    <Fact>
    Public Sub HtmlInRawModeIsTheMarkup()
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("")
        editor.SetEditMode(WYSIWYGEditor.EditMode.emRawHTML)
        editor.HTML = "<b>raw</b>"
        Assert.Equal("<b>raw</b>", editor.HTML)
        Assert.Equal("<b>raw</b>", Surface(editor).Text)
    End Sub

    <Fact>
    Public Sub SwitchingModesMovesTheContentAndTheButtons()
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("<p>a</p>")
        Dim designOnly As String() = {"cmdNumlist", "cmdList", "cmdAddImage", "cmdAddLink"}

        editor.SetEditMode(WYSIWYGEditor.EditMode.emRawHTML)
        Assert.Equal(WYSIWYGEditor.EditMode.emRawHTML, editor.Mode)
        Assert.Equal("<p>a</p>", Surface(editor).Text)
        Assert.All(designOnly, Sub(name) Assert.False(Button(editor, name).Enabled))
        ' Asking for the mode that is already active leaves the content as it was.
        editor.SetEditMode(WYSIWYGEditor.EditMode.emRawHTML)
        Assert.Equal("<p>a</p>", editor.HTML)

        editor.HTML = "<p>b</p>"
        Click(editor, "cmdChangeMode")
        Assert.Equal(WYSIWYGEditor.EditMode.emHTMLDesign, editor.Mode)
        Assert.Equal("<p>b</p>", editor.HTML)
        ' Switching back to design mode moves the markup out of the raw text box and leaves it
        ' empty.
        Assert.Equal("", DirectCast(editor.Controls("txtRawHTML"), TextBox).Text)
        Assert.All(designOnly, Sub(name) Assert.True(Button(editor, name).Enabled))
        editor.SetEditMode(WYSIWYGEditor.EditMode.emHTMLDesign)
        Assert.Equal("<p>b</p>", editor.HTML)

        Click(editor, "cmdChangeMode")
        Assert.Equal(WYSIWYGEditor.EditMode.emRawHTML, editor.Mode)
        Assert.Equal("<p>b</p>", editor.HTML)
    End Sub

    <Fact>
    Public Sub TooltipsComeFromTheTranslator()
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("")
        editor.SetLanguageTranslator(Function(id) "T:" & id)
        Dim ids As New Dictionary(Of String, String) From {
            {"cmdCut", "LNGCUT"}, {"cmdCopy", "LNGCOPY"}, {"cmdPaste", "LNGPASTE"}, {"cmdUndo", "LNGUNDO"},
            {"cmdRedo", "LNGREDO"}, {"cmdBold", "LNGBOLD"}, {"cmdItalic", "LNGITALIC"}, {"cmdUnderline", "LNGUNDERLINE"},
            {"cmdNumlist", "LNGNUMBERING"}, {"cmdList", "LNGBULLETS"}, {"cmdAddImage", "LNGINSERTIMAGE"}, {"cmdAddLink", "LNGHYPERLINK"}}
        For Each pair In ids
            Assert.Equal("T:" & pair.Value, Button(editor, pair.Key).ToolTipText)
        Next
        ' The mode button keeps its fixed tooltip; the translator is not asked for it.
        Assert.Equal("HTML", Button(editor, "cmdChangeMode").ToolTipText)
    End Sub

    <Theory>
    <InlineData(WYSIWYGEditor.EditMode.emHTMLDesign)>
    <InlineData(WYSIWYGEditor.EditMode.emRawHTML)>
    Public Sub CutCopyAndPaste(ByVal mode As WYSIWYGEditor.EditMode)
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("abcdef")
        editor.SetEditMode(mode)
        ' Trace: "abcdef" with "cd" cut gives "abef"; pasting at 4 gives "abefcd"; copying "ab"
        ' and pasting at 6 gives "abefcdab".
        SelectText(editor, 2, 2)
        Click(editor, "cmdCut")
        Assert.Equal("abef", editor.HTML)
        SelectText(editor, 4, 0)
        Click(editor, "cmdPaste")
        Assert.Equal("abefcd", editor.HTML)
        SelectText(editor, 0, 2)
        Click(editor, "cmdCopy")
        SelectText(editor, 6, 0)
        Click(editor, "cmdPaste")
        Assert.Equal("abefcdab", editor.HTML)
    End Sub

    <Fact>
    Public Sub UndoAndRedo()
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("x")
        SelectText(editor, 0, 1)
        Click(editor, "cmdBold")
        Click(editor, "cmdUndo")
        Assert.Equal("x", editor.HTML)
        Click(editor, "cmdRedo")
        Assert.Equal("<strong>x</strong>", editor.HTML)

        ' Mono's own TextBox undo takes one character too many back unless the edit ends the text.
        editor.SetEditMode(WYSIWYGEditor.EditMode.emRawHTML)
        ' An empty selection at the end, so italic wraps nothing and appends "<i></i>".
        SelectText(editor, editor.HTML.Length, 0)
        Click(editor, "cmdItalic")
        Assert.Equal("<strong>x</strong><i></i>", editor.HTML)
        Click(editor, "cmdUndo")
        Assert.Equal("<strong>x</strong>", editor.HTML)
        Click(editor, "cmdRedo")
        ' In raw mode the test expects redo to leave the text as it was after the undo.
        Assert.Equal("<strong>x</strong>", editor.HTML)
    End Sub

    <Theory>
    <InlineData(WYSIWYGEditor.EditMode.emHTMLDesign)>
    <InlineData(WYSIWYGEditor.EditMode.emRawHTML)>
    Public Sub BoldItalicAndUnderlineWrapTheSelection(ByVal mode As WYSIWYGEditor.EditMode)
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("abc")
        editor.SetEditMode(mode)
        SelectText(editor, 1, 1)
        Click(editor, "cmdBold")
        Assert.Equal("a<strong>b</strong>c", editor.HTML)
        SelectText(editor, 0, 1)
        Click(editor, "cmdItalic")
        Assert.Equal("<i>a</i><strong>b</strong>c", editor.HTML)
        SelectText(editor, editor.HTML.Length, 0)
        Click(editor, "cmdUnderline")
        Assert.Equal("<i>a</i><strong>b</strong>c<u></u>", editor.HTML)
    End Sub

    <Fact>
    Public Sub NumberedAndBulletedLists()
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("one two")
        SelectText(editor, 0, 3)
        Click(editor, "cmdNumlist")
        Assert.Equal("<ol><li>one</li></ol> two", editor.HTML)
        ' Length minus 3 selects the trailing "two", leaving the space between the lists.
        SelectText(editor, editor.HTML.Length - 3, 3)
        Click(editor, "cmdList")
        Assert.Equal("<ol><li>one</li></ol> <ul><li>two</li></ul>", editor.HTML)
    End Sub

    <Fact>
    Public Sub ImageAndLinkAskForTheAddress()
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("see here")
        SelectText(editor, 4, 4)
        ' The answer is armed before the click, because the click does not return until the modal
        ' prompt closes.
        AnswerPrompt("http://localhost/")
        Click(editor, "cmdAddLink")
        Assert.Equal("see <a href=""http://localhost/"">here</a>", editor.HTML)
        ' An empty selection at 0, so the image tag is inserted before all the text.
        SelectText(editor, 0, 0)
        AnswerPrompt("pic.png")
        Click(editor, "cmdAddImage")
        Assert.Equal("<img src=""pic.png"">see <a href=""http://localhost/"">here</a>", editor.HTML)

        SelectText(editor, 0, 3)
        ' Both prompts are cancelled with "see" selected, and the assertion checks that neither
        ' command changed anything.
        AnswerPrompt(Nothing)
        Click(editor, "cmdAddLink")
        AnswerPrompt(Nothing)
        Click(editor, "cmdAddImage")
        Assert.Equal("<img src=""pic.png"">see <a href=""http://localhost/"">here</a>", editor.HTML)
    End Sub

    <Fact>
    Public Sub ContentChangedIsRaisedByEditsInBothModes()
        Dim editor As WYSIWYGEditor.WYSIWYGEditor = Hosted("a")
        Dim raised As Integer = 0
        AddHandler editor.ContentChanged, Sub() raised += 1
        ' Typing into the surface counts as an edit, and exactly one ContentChanged is expected
        ' for each append.
        Surface(editor).AppendText("b")
        Assert.Equal(1, raised)
        editor.SetEditMode(WYSIWYGEditor.EditMode.emRawHTML)
        ' The count is reset after the mode switch, so only the raw-mode append is counted.
        raised = 0
        Surface(editor).AppendText("c")
        Assert.Equal(1, raised)
    End Sub
End Class
