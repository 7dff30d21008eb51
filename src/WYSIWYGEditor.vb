''' <summary>
''' Presents an HTML design surface (ctrHtmlEditor) and a plain text box (txtRawHTML) as one editor,
''' and _curMode decides which of the two is visible and holds the text. Toolbar clicks go to
''' whichever control is active. In design mode they call the control's clipboard and undo methods
''' or ExecCommand. In raw mode they edit the text box, wrap the selection in tags, or do nothing.
''' Switching modes copies the document source from one control to the other. HTML assigned before
''' the design control raises InitComplete is held in _docToLoad and loaded when it does, and change
''' notifications from both controls come out as the single ContentChanged event.
''' </summary>
Public Class WYSIWYGEditor
    ''' <summary>
    ''' Receives a resource key and returns its display text. Here it is used only to build
    ''' tooltips.
    ''' </summary>
    Public Delegate Function LandIDTranslator(ByVal strID As String) As String
    Public Event ContentChanged()

    Private _curMode As EditMode = EditMode.emHTMLDesign
    ''' <summary>
    ''' Holds HTML set through the HTML property in design mode before initialization, and is
    ''' emptied once that HTML is loaded.
    ''' </summary>
    Private _docToLoad As String = ""
    ''' <summary>
    ''' Only ctrHtmlEditor_InitComplete sets this, and until it does, loading into ctrHtmlEditor is
    ''' deferred.
    ''' </summary>
    Private _inited As Boolean = False

    ''' <summary>
    ''' Each tooltip comes from one Invoke with a fixed key, while the mode button keeps the literal
    ''' "HTML". The translator is not stored, so calling again just overwrites the tooltips.
    ''' </summary>
    Public Sub SetLanguageTranslator(ByVal _lang As LandIDTranslator)

        cmdCut.ToolTipText = _lang.Invoke("LNGCUT")
        cmdCopy.ToolTipText = _lang.Invoke("LNGCOPY")
        cmdPaste.ToolTipText = _lang.Invoke("LNGPASTE")
        cmdUndo.ToolTipText = _lang.Invoke("LNGUNDO")
        cmdRedo.ToolTipText = _lang.Invoke("LNGREDO")
        cmdBold.ToolTipText = _lang.Invoke("LNGBOLD")
        cmdItalic.ToolTipText = _lang.Invoke("LNGITALIC")
        cmdUnderline.ToolTipText = _lang.Invoke("LNGUNDERLINE")
        cmdNumlist.ToolTipText = _lang.Invoke("LNGNUMBERING")
        cmdList.ToolTipText = _lang.Invoke("LNGBULLETS")
        cmdAddImage.ToolTipText = _lang.Invoke("LNGINSERTIMAGE")
        cmdAddLink.ToolTipText = _lang.Invoke("LNGHYPERLINK")
        cmdChangeMode.ToolTipText = "HTML"
    End Sub

    Public ReadOnly Property Mode() As EditMode
        Get
            Return _curMode
        End Get
    End Property

    Public Property HTML() As String
        Get
            ' Reads only the active control, because the inactive one is not kept in sync; the
            ' text box is even cleared on entering design mode.
            If _curMode = EditMode.emRawHTML Then
                Return txtRawHTML.Text
            Else
                Return ctrHtmlEditor.GetDocumentSource
            End If
        End Get
        Set(ByVal Value As String)
            If _curMode = EditMode.emRawHTML Then
                txtRawHTML.Text = Value
            Else
                ' Before InitComplete the value is only remembered, so a second set overwrites the
                ' first. In that window the getter asks ctrHtmlEditor, not _docToLoad.
                If _inited Then
                    ctrHtmlEditor.LoadDocument(Value)
                Else
                    _docToLoad = Value
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property IEEditor() As onlyconnect.HtmlEditor
        Get
            Return ctrHtmlEditor
        End Get
    End Property

    Public Sub SetEditMode(ByVal mode As EditMode)
        ' Without this check, asking for design mode while already in it would load the empty text
        ' box into the editor and wipe its content.
        If _curMode = mode Then Exit Sub

        If mode = EditMode.emHTMLDesign Then
            ' The raw text is loaded before the box is cleared, and swapping these steps would
            ' load an empty document. Any mode other than emHTMLDesign takes the else branch.
            ctrHtmlEditor.LoadDocument(txtRawHTML.Text)
            txtRawHTML.Visible = False
            ctrHtmlEditor.Visible = True
            txtRawHTML.Text = ""
            cmdAddLink.Enabled = True
            cmdList.Enabled = True
            cmdAddImage.Enabled = True
            cmdNumlist.Enabled = True
        Else
            ' Assigning Text raises TextChanged and so ContentChanged while _curMode still holds
            ' the old mode, so a handler reading HTML then gets the old control's content. List,
            ' numbering, image and link buttons are disabled below because their handlers act only
            ' in design mode.
            txtRawHTML.Text = ctrHtmlEditor.GetDocumentSource
            ctrHtmlEditor.Visible = False
            txtRawHTML.Visible = True
            cmdAddLink.Enabled = False
            cmdList.Enabled = False
            cmdAddImage.Enabled = False
            cmdNumlist.Enabled = False
        End If
        _curMode = mode
    End Sub

    Private Sub cmdChangeMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeMode.Click
        If _curMode = EditMode.emHTMLDesign Then
            SetEditMode(EditMode.emRawHTML)
        Else
            SetEditMode(EditMode.emHTMLDesign)
        End If
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.Copy()
        Else
            txtRawHTML.Copy()
        End If
    End Sub

    Private Sub cmdCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCut.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.Cut()
        Else
            txtRawHTML.Cut()
        End If
    End Sub

    Private Sub cmdPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPaste.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.Paste()
        Else
            txtRawHTML.Paste()
        End If
    End Sub

    Private Sub cmdUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUndo.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.Undo()
        Else
            txtRawHTML.Undo()
        End If
    End Sub

    ''' <summary>
    ''' In raw mode nothing happens, since there is no text box branch.
    ''' </summary>
    Private Sub cmdRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRedo.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.Redo()
        End If
    End Sub

    Private Sub cmdBold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBold.Click
        If _curMode = EditMode.emHTMLDesign Then
            ' Acts on the current selection in the design document, and False means no dialog is
            ' shown.
            ctrHtmlEditor.HtmlDocument2.ExecCommand("bold", False, 0)
        Else
            ' With nothing selected, this inserts an empty "<strong></strong>" pair at the caret.
            ' Only bold, italic and underline have raw-mode tag equivalents.
            txtRawHTML.SelectedText = "<strong>" + txtRawHTML.SelectedText + "</strong>"
        End If
    End Sub

    Private Sub cmdItalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdItalic.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.HtmlDocument2.ExecCommand("italic", False, 0)
        Else
            txtRawHTML.SelectedText = "<i>" + txtRawHTML.SelectedText + "</i>"
        End If
    End Sub

    Private Sub cmdUnderline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnderline.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.HtmlDocument2.ExecCommand("underline", False, 0)
        Else
            txtRawHTML.SelectedText = "<u>" + txtRawHTML.SelectedText + "</u>"
        End If
    End Sub

    Private Sub cmdNumlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNumlist.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.HtmlDocument2.ExecCommand("InsertOrderedList", False, 0)
        End If
    End Sub

    Private Sub cmdList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdList.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.HtmlDocument2.ExecCommand("InsertUnOrderedList", False, 0)
        End If
    End Sub

    Private Sub cmdAddImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddImage.Click
        If _curMode = EditMode.emHTMLDesign Then
            ' True as the second argument lets the document show its own dialog for the image
            ' source, and link creation below does the same for the URL.
            ctrHtmlEditor.HtmlDocument2.ExecCommand("insertimage", True, 0)
        End If
    End Sub

    Private Sub cmdAddLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLink.Click
        If _curMode = EditMode.emHTMLDesign Then
            ctrHtmlEditor.HtmlDocument2.ExecCommand("CreateLink", True, 0)
        End If
    End Sub

    ''' <summary>
    ''' Also fires for changes made in code, including the copies SetEditMode and the HTML setter
    ''' make.
    ''' </summary>
    Private Sub txtRawHTML_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRawHTML.TextChanged
        RaiseEvent ContentChanged()
    End Sub

    Private Sub ctrHtmlEditor_ContentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrHtmlEditor.ContentChanged
        RaiseEvent ContentChanged()
    End Sub

    ''' <summary>
    ''' Called when the design control is ready. A pending document is loaded once and then cleared,
    ''' and an empty pending string counts as nothing to load.
    ''' </summary>
    Private Sub ctrHtmlEditor_InitComplete() Handles ctrHtmlEditor.InitComplete
        _inited = True
        If _docToLoad <> "" Then
            ctrHtmlEditor.LoadDocument(_docToLoad)
            _docToLoad = ""
        End If
    End Sub
End Class
