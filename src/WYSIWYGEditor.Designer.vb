<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WYSIWYGEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WYSIWYGEditor))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.cmdCopy = New System.Windows.Forms.ToolStripButton
        Me.cmdCut = New System.Windows.Forms.ToolStripButton
        Me.cmdPaste = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdUndo = New System.Windows.Forms.ToolStripButton
        Me.cmdRedo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdBold = New System.Windows.Forms.ToolStripButton
        Me.cmdItalic = New System.Windows.Forms.ToolStripButton
        Me.cmdUnderline = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdNumlist = New System.Windows.Forms.ToolStripButton
        Me.cmdList = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdAddImage = New System.Windows.Forms.ToolStripButton
        Me.cmdAddLink = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdChangeMode = New System.Windows.Forms.ToolStripButton
        Me.txtRawHTML = New System.Windows.Forms.TextBox
        Me.ctrHtmlEditor = New onlyconnect.HtmlEditor
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCopy, Me.cmdCut, Me.cmdPaste, Me.ToolStripSeparator1, Me.cmdUndo, Me.cmdRedo, Me.ToolStripSeparator2, Me.cmdBold, Me.cmdItalic, Me.cmdUnderline, Me.ToolStripSeparator3, Me.cmdNumlist, Me.cmdList, Me.ToolStripSeparator4, Me.cmdAddImage, Me.cmdAddLink, Me.ToolStripSeparator5, Me.cmdChangeMode})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(492, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdCopy
        '
        Me.cmdCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdCopy.Image = CType(resources.GetObject("cmdCopy.Image"), System.Drawing.Image)
        Me.cmdCopy.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(23, 22)
        Me.cmdCopy.Text = "ToolStripButton1"
        Me.cmdCopy.ToolTipText = "Copy"
        '
        'cmdCut
        '
        Me.cmdCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdCut.Image = CType(resources.GetObject("cmdCut.Image"), System.Drawing.Image)
        Me.cmdCut.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdCut.Name = "cmdCut"
        Me.cmdCut.Size = New System.Drawing.Size(23, 22)
        Me.cmdCut.Text = "ToolStripButton1"
        Me.cmdCut.ToolTipText = "Cut"
        '
        'cmdPaste
        '
        Me.cmdPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdPaste.Image = CType(resources.GetObject("cmdPaste.Image"), System.Drawing.Image)
        Me.cmdPaste.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdPaste.Name = "cmdPaste"
        Me.cmdPaste.Size = New System.Drawing.Size(23, 22)
        Me.cmdPaste.Text = "ToolStripButton1"
        Me.cmdPaste.ToolTipText = "Paste"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdUndo
        '
        Me.cmdUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdUndo.Image = CType(resources.GetObject("cmdUndo.Image"), System.Drawing.Image)
        Me.cmdUndo.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.Size = New System.Drawing.Size(23, 22)
        Me.cmdUndo.Text = "ToolStripButton1"
        '
        'cmdRedo
        '
        Me.cmdRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRedo.Image = CType(resources.GetObject("cmdRedo.Image"), System.Drawing.Image)
        Me.cmdRedo.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdRedo.Name = "cmdRedo"
        Me.cmdRedo.Size = New System.Drawing.Size(23, 22)
        Me.cmdRedo.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdBold
        '
        Me.cmdBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdBold.Image = CType(resources.GetObject("cmdBold.Image"), System.Drawing.Image)
        Me.cmdBold.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdBold.Name = "cmdBold"
        Me.cmdBold.Size = New System.Drawing.Size(23, 22)
        Me.cmdBold.Text = "ToolStripButton1"
        '
        'cmdItalic
        '
        Me.cmdItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdItalic.Image = CType(resources.GetObject("cmdItalic.Image"), System.Drawing.Image)
        Me.cmdItalic.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdItalic.Name = "cmdItalic"
        Me.cmdItalic.Size = New System.Drawing.Size(23, 22)
        Me.cmdItalic.Text = "ToolStripButton1"
        '
        'cmdUnderline
        '
        Me.cmdUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdUnderline.Image = CType(resources.GetObject("cmdUnderline.Image"), System.Drawing.Image)
        Me.cmdUnderline.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdUnderline.Name = "cmdUnderline"
        Me.cmdUnderline.Size = New System.Drawing.Size(23, 22)
        Me.cmdUnderline.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'cmdNumlist
        '
        Me.cmdNumlist.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdNumlist.Image = CType(resources.GetObject("cmdNumlist.Image"), System.Drawing.Image)
        Me.cmdNumlist.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdNumlist.Name = "cmdNumlist"
        Me.cmdNumlist.Size = New System.Drawing.Size(23, 22)
        Me.cmdNumlist.Text = "ToolStripButton1"
        '
        'cmdList
        '
        Me.cmdList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdList.Image = CType(resources.GetObject("cmdList.Image"), System.Drawing.Image)
        Me.cmdList.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdList.Name = "cmdList"
        Me.cmdList.Size = New System.Drawing.Size(23, 22)
        Me.cmdList.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'cmdAddImage
        '
        Me.cmdAddImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdAddImage.Image = CType(resources.GetObject("cmdAddImage.Image"), System.Drawing.Image)
        Me.cmdAddImage.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdAddImage.Name = "cmdAddImage"
        Me.cmdAddImage.Size = New System.Drawing.Size(23, 22)
        Me.cmdAddImage.Text = "ToolStripButton1"
        '
        'cmdAddLink
        '
        Me.cmdAddLink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdAddLink.Image = CType(resources.GetObject("cmdAddLink.Image"), System.Drawing.Image)
        Me.cmdAddLink.ImageTransparentColor = System.Drawing.Color.Silver
        Me.cmdAddLink.Name = "cmdAddLink"
        Me.cmdAddLink.Size = New System.Drawing.Size(23, 22)
        Me.cmdAddLink.Text = "ToolStripButton1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'cmdChangeMode
        '
        Me.cmdChangeMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdChangeMode.Image = CType(resources.GetObject("cmdChangeMode.Image"), System.Drawing.Image)
        Me.cmdChangeMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdChangeMode.Name = "cmdChangeMode"
        Me.cmdChangeMode.Size = New System.Drawing.Size(23, 22)
        Me.cmdChangeMode.Text = "ToolStripButton1"
        '
        'txtRawHTML
        '
        Me.txtRawHTML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRawHTML.Location = New System.Drawing.Point(0, 25)
        Me.txtRawHTML.Multiline = True
        Me.txtRawHTML.Name = "txtRawHTML"
        Me.txtRawHTML.Size = New System.Drawing.Size(492, 293)
        Me.txtRawHTML.TabIndex = 3
        Me.txtRawHTML.Visible = False
        '
        'ctrHtmlEditor
        '
        Me.ctrHtmlEditor.DefaultComposeSettings.BackColor = System.Drawing.Color.White
        Me.ctrHtmlEditor.DefaultComposeSettings.DefaultFont = New System.Drawing.Font("Arial", 10.0!)
        Me.ctrHtmlEditor.DefaultComposeSettings.Enabled = False
        Me.ctrHtmlEditor.DefaultComposeSettings.ForeColor = System.Drawing.Color.Black
        Me.ctrHtmlEditor.DefaultPreamble = CType(1, onlyconnect.EncodingType)
        Me.ctrHtmlEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrHtmlEditor.DocumentEncoding = CType(4, onlyconnect.EncodingType)
        Me.ctrHtmlEditor.IsDesignMode = True
        Me.ctrHtmlEditor.IsScrollBarShown = False
        Me.ctrHtmlEditor.Location = New System.Drawing.Point(0, 25)
        Me.ctrHtmlEditor.Name = "ctrHtmlEditor"
        Me.ctrHtmlEditor.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ctrHtmlEditor.SelectionBackColor = System.Drawing.Color.Empty
        Me.ctrHtmlEditor.SelectionBullets = False
        Me.ctrHtmlEditor.SelectionFont = Nothing
        Me.ctrHtmlEditor.SelectionForeColor = System.Drawing.Color.Empty
        Me.ctrHtmlEditor.SelectionNumbering = False
        Me.ctrHtmlEditor.Size = New System.Drawing.Size(492, 293)
        Me.ctrHtmlEditor.TabIndex = 2
        '
        'WYSIWYGEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtRawHTML)
        Me.Controls.Add(Me.ctrHtmlEditor)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "WYSIWYGEditor"
        Me.Size = New System.Drawing.Size(492, 318)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdBold As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdItalic As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUnderline As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRedo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdNumlist As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdList As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAddImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAddLink As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdChangeMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents ctrHtmlEditor As onlyconnect.HtmlEditor
    Friend WithEvents txtRawHTML As System.Windows.Forms.TextBox

End Class
