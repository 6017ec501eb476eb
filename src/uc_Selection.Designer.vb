<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_Selection
    Inherits System.Windows.Forms.UserControl

    'UserControl1 überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(uc_Selection))
        Me.imgLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.imgSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.panMain = New System.Windows.Forms.Panel()
        Me.lv_templates = New TORTERIO.TORTERIO_ListView()
        Me.cmnuTemplate = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNewTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTemplateFromSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDeleteTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDraw = New System.Windows.Forms.Button()
        Me.cmdCancelDraw = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbAnsicht = New System.Windows.Forms.ComboBox()
        Me.tbc_menue = New System.Windows.Forms.TabControl()
        Me.ucPos = New GarlaRen.ucPosDialog()
        Me.TabPage1.SuspendLayout()
        Me.panMain.SuspendLayout()
        Me.cmnuTemplate.SuspendLayout()
        Me.tbc_menue.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgLarge
        '
        Me.imgLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imgLarge.ImageSize = New System.Drawing.Size(80, 40)
        Me.imgLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgSmall
        '
        Me.imgSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.panMain)
        Me.TabPage1.Controls.Add(Me.cmdDraw)
        Me.TabPage1.Controls.Add(Me.cmdCancelDraw)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cbAnsicht)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(414, 491)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Vorlagen"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'panMain
        '
        Me.panMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panMain.Controls.Add(Me.ucPos)
        Me.panMain.Controls.Add(Me.lv_templates)
        Me.panMain.Location = New System.Drawing.Point(3, 80)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(409, 371)
        Me.panMain.TabIndex = 10
        '
        'lv_templates
        '
        Me.lv_templates.CausesValidation = False
        Me.lv_templates.ContextMenuStrip = Me.cmnuTemplate
        Me.lv_templates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv_templates.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lv_templates.HideSelection = False
        Me.lv_templates.LargeImageList = Me.imgLarge
        Me.lv_templates.Location = New System.Drawing.Point(0, 0)
        Me.lv_templates.MultiSelect = False
        Me.lv_templates.Name = "lv_templates"
        Me.lv_templates.Size = New System.Drawing.Size(409, 371)
        Me.lv_templates.SmallImageList = Me.imgSmall
        Me.lv_templates.TabIndex = 5
        Me.lv_templates.UseCompatibleStateImageBehavior = False
        '
        'cmnuTemplate
        '
        Me.cmnuTemplate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewTemplate, Me.mnuTemplateFromSelection, Me.mnuSep1, Me.mnuDeleteTemplate})
        Me.cmnuTemplate.Name = "cmnuTemplate"
        Me.cmnuTemplate.Size = New System.Drawing.Size(191, 76)
        '
        'mnuNewTemplate
        '
        Me.mnuNewTemplate.Name = "mnuNewTemplate"
        Me.mnuNewTemplate.Size = New System.Drawing.Size(190, 22)
        Me.mnuNewTemplate.Text = "Neu..."
        '
        'mnuTemplateFromSelection
        '
        Me.mnuTemplateFromSelection.Name = "mnuTemplateFromSelection"
        Me.mnuTemplateFromSelection.Size = New System.Drawing.Size(190, 22)
        Me.mnuTemplateFromSelection.Text = "Von Auswahl erstellen"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(187, 6)
        '
        'mnuDeleteTemplate
        '
        Me.mnuDeleteTemplate.Name = "mnuDeleteTemplate"
        Me.mnuDeleteTemplate.Size = New System.Drawing.Size(190, 22)
        Me.mnuDeleteTemplate.Text = "Löschen"
        '
        'cmdDraw
        '
        Me.cmdDraw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDraw.Enabled = False
        Me.cmdDraw.Location = New System.Drawing.Point(235, 51)
        Me.cmdDraw.Name = "cmdDraw"
        Me.cmdDraw.Size = New System.Drawing.Size(177, 23)
        Me.cmdDraw.TabIndex = 9
        Me.cmdDraw.Text = "Auswahl aktivieren"
        Me.cmdDraw.UseVisualStyleBackColor = True
        '
        'cmdCancelDraw
        '
        Me.cmdCancelDraw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelDraw.Enabled = False
        Me.cmdCancelDraw.Image = CType(resources.GetObject("cmdCancelDraw.Image"), System.Drawing.Image)
        Me.cmdCancelDraw.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelDraw.Location = New System.Drawing.Point(6, 457)
        Me.cmdCancelDraw.Name = "cmdCancelDraw"
        Me.cmdCancelDraw.Size = New System.Drawing.Size(406, 26)
        Me.cmdCancelDraw.TabIndex = 8
        Me.cmdCancelDraw.Text = "Abbrechen"
        Me.cmdCancelDraw.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Ansicht"
        '
        'cbAnsicht
        '
        Me.cbAnsicht.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbAnsicht.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAnsicht.FormattingEnabled = True
        Me.cbAnsicht.Items.AddRange(New Object() {"Grosse Symbole", "Kleine Symbole"})
        Me.cbAnsicht.Location = New System.Drawing.Point(3, 20)
        Me.cbAnsicht.Name = "cbAnsicht"
        Me.cbAnsicht.Size = New System.Drawing.Size(409, 21)
        Me.cbAnsicht.TabIndex = 6
        '
        'tbc_menue
        '
        Me.tbc_menue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbc_menue.Controls.Add(Me.TabPage1)
        Me.tbc_menue.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.tbc_menue.Location = New System.Drawing.Point(0, 0)
        Me.tbc_menue.Name = "tbc_menue"
        Me.tbc_menue.SelectedIndex = 0
        Me.tbc_menue.Size = New System.Drawing.Size(422, 517)
        Me.tbc_menue.TabIndex = 5
        '
        'ucPos
        '
        Me.ucPos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucPos.Item = Nothing
        Me.ucPos.Location = New System.Drawing.Point(0, 0)
        Me.ucPos.Name = "ucPos"
        Me.ucPos.Size = New System.Drawing.Size(409, 371)
        Me.ucPos.TabIndex = 6
        '
        'uc_Selection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbc_menue)
        Me.Name = "uc_Selection"
        Me.Size = New System.Drawing.Size(422, 517)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.panMain.ResumeLayout(False)
        Me.cmnuTemplate.ResumeLayout(False)
        Me.tbc_menue.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgLarge As System.Windows.Forms.ImageList
    Friend WithEvents imgSmall As System.Windows.Forms.ImageList
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmdCancelDraw As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbAnsicht As System.Windows.Forms.ComboBox
    Friend WithEvents lv_templates As System.Windows.Forms.ListView
    Friend WithEvents tbc_menue As System.Windows.Forms.TabControl
    Friend WithEvents cmnuTemplate As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuNewTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTemplateFromSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDeleteTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDraw As System.Windows.Forms.Button
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents ucPos As GarlaRen.ucPosDialog

End Class
