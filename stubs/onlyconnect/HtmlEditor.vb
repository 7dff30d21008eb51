' Stand-in for onlyconnect.HtmlEditor, a control that wraps Internet Explorer's MSHTML editing engine
' through COM. Neither COM nor MSHTML is here, so this plain stand-in keeps the document's HTML source
' as text in a multiline text box (nothing renders it) and has only the members that WYSIWYGEditor
' calls or sets.

Public Enum EncodingType
    ' The designer sets these by number only.
    Unspecified = 0
End Enum

Public Class ComposeSettings
    Public Property BackColor As Color
    Public Property DefaultFont As Font
    Public Property Enabled As Boolean
    Public Property ForeColor As Color
End Class

Public Class HtmlEditor
    Inherits UserControl

    Public Event ContentChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event InitComplete()

    Private WithEvents txtSource As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both}
    Private ReadOnly _document As New HtmlDocument2(txtSource)
    Private ReadOnly _undo As New Stack(Of String)
    Private ReadOnly _redo As New Stack(Of String)
    Private _shownText As String = ""
    Private _replaying As Boolean = False

    Public Sub New()
        Controls.Add(txtSource)
    End Sub

    Public ReadOnly Property DefaultComposeSettings As New ComposeSettings
    Public Property DefaultPreamble As EncodingType
    Public Property DocumentEncoding As EncodingType
    Public Property IsDesignMode As Boolean
    Public Property IsScrollBarShown As Boolean
    Public Property SelectionAlignment As HorizontalAlignment
    Public Property SelectionBackColor As Color
    Public Property SelectionBullets As Boolean
    Public Property SelectionFont As Font
    Public Property SelectionForeColor As Color
    Public Property SelectionNumbering As Boolean

    Public ReadOnly Property HtmlDocument2 As HtmlDocument2
        Get
            Return _document
        End Get
    End Property

    ''' <summary>
    ''' Replaces the document; a new document starts with no edit history.
    ''' </summary>
    Public Sub LoadDocument(ByVal html As String)
        txtSource.Text = html
        _undo.Clear()
        _redo.Clear()
    End Sub

    Public Function GetDocumentSource() As String
        Return txtSource.Text
    End Function

    Public Sub Copy()
        txtSource.Copy()
    End Sub

    Public Sub Cut()
        txtSource.Cut()
    End Sub

    Public Sub Paste()
        txtSource.Paste()
    End Sub

    Public Sub Undo()
        If _undo.Count > 0 Then Replay(_undo, _redo)
    End Sub

    Public Sub Redo()
        If _redo.Count > 0 Then Replay(_redo, _undo)
    End Sub

    ''' <summary>
    ''' Puts back the text on top of one history stack, keeping the current text on the other.
    ''' </summary>
    Private Sub Replay(ByVal source As Stack(Of String), ByVal target As Stack(Of String))
        target.Push(txtSource.Text)
        _replaying = True
        txtSource.Text = source.Pop()
        _replaying = False
    End Sub

    Private Sub txtSource_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSource.TextChanged
        If Not _replaying Then
            _undo.Push(_shownText)
            _redo.Clear()
        End If
        _shownText = txtSource.Text
        RaiseEvent ContentChanged(Me, e)
    End Sub

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        RaiseEvent InitComplete()
    End Sub
End Class

''' <summary>
''' The document's command interface: each command rewrites the editor's selected source text.
''' </summary>
Public Class HtmlDocument2
    Private ReadOnly _source As TextBox

    Friend Sub New(ByVal source As TextBox)
        _source = source
    End Sub

    ''' <summary>
    ''' With showUI True the address of a link or image is asked for; a blank answer changes nothing.
    ''' </summary>
    Public Sub ExecCommand(ByVal command As String, ByVal showUI As Boolean, ByVal value As Object)
        Select Case command.ToLowerInvariant()
            Case "bold" : Wrap("<strong>", "</strong>")
            Case "italic" : Wrap("<i>", "</i>")
            Case "underline" : Wrap("<u>", "</u>")
            Case "insertorderedlist" : Wrap("<ol><li>", "</li></ol>")
            Case "insertunorderedlist" : Wrap("<ul><li>", "</li></ul>")
            Case "createlink"
                Dim address As String = AskAddress(showUI, value)
                If address <> "" Then Wrap("<a href=""" & address & """>", "</a>")
            Case "insertimage"
                Dim address As String = AskAddress(showUI, value)
                If address <> "" Then _source.SelectedText = "<img src=""" & address & """>"
        End Select
    End Sub

    Private Sub Wrap(ByVal startTag As String, ByVal endTag As String)
        _source.SelectedText = startTag & _source.SelectedText & endTag
    End Sub

    Private Function AskAddress(ByVal showUI As Boolean, ByVal value As Object) As String
        If showUI Then Return Interaction.InputBox("Address:", "HTML")
        Return CStr(value)
    End Function
End Class
