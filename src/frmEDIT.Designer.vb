<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEdit))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OuvrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.EnregistrerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnregistrersousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AperçuavantimpressionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnnulerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RétablirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CouperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CollerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ImageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PoliceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AlignerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AGaucheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuCentreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ÀDroiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StyleDePuceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NouveauToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OuvrirToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.EnregistrerToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CouperToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CopierToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.CollerToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.AnnulerStripButton = New System.Windows.Forms.ToolStripButton
        Me.retablirStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.GrasStripButton = New System.Windows.Forms.ToolStripButton
        Me.ItalicStripButton = New System.Windows.Forms.ToolStripButton
        Me.soulignerStripButton = New System.Windows.Forms.ToolStripButton
        Me.barrerStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.cboFontFamily = New System.Windows.Forms.ToolStripComboBox
        Me.policeStripButton = New System.Windows.Forms.ToolStripButton
        Me.cboTaille = New System.Windows.Forms.ToolStripComboBox
        Me.couleurtexteStripButton = New System.Windows.Forms.ToolStripButton
        Me.couleurfondToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.retraitStripButton = New System.Windows.Forms.ToolStripButton
        Me.retirerretraitStripButton = New System.Windows.Forms.ToolStripButton
        Me.AlignementGaucheToolstripButton = New System.Windows.Forms.ToolStripButton
        Me.centrerToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.AlignementdroitToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.pucesStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierToolStripMenuItem, Me.EditionToolStripMenuItem, Me.FormatToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FichierToolStripMenuItem
        '
        Me.FichierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OuvrirToolStripMenuItem, Me.toolStripSeparator, Me.EnregistrerToolStripMenuItem, Me.EnregistrersousToolStripMenuItem, Me.ToolStripSeparator2, Me.AperçuavantimpressionToolStripMenuItem, Me.ImprimerToolStripMenuItem, Me.toolStripSeparator1, Me.QuitterToolStripMenuItem})
        Me.FichierToolStripMenuItem.Name = "FichierToolStripMenuItem"
        Me.FichierToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.FichierToolStripMenuItem.Text = "&Fichier"
        '
        'OuvrirToolStripMenuItem
        '
        Me.OuvrirToolStripMenuItem.Image = CType(resources.GetObject("OuvrirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OuvrirToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OuvrirToolStripMenuItem.Name = "OuvrirToolStripMenuItem"
        Me.OuvrirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OuvrirToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.OuvrirToolStripMenuItem.Text = "&Ouvrir"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(202, 6)
        '
        'EnregistrerToolStripMenuItem
        '
        Me.EnregistrerToolStripMenuItem.Image = CType(resources.GetObject("EnregistrerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnregistrerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EnregistrerToolStripMenuItem.Name = "EnregistrerToolStripMenuItem"
        Me.EnregistrerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.EnregistrerToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.EnregistrerToolStripMenuItem.Text = "&Enregistrer"
        '
        'EnregistrersousToolStripMenuItem
        '
        Me.EnregistrersousToolStripMenuItem.Name = "EnregistrersousToolStripMenuItem"
        Me.EnregistrersousToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.EnregistrersousToolStripMenuItem.Text = "Enregistrer &sous"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(202, 6)
        '
        'AperçuavantimpressionToolStripMenuItem
        '
        Me.AperçuavantimpressionToolStripMenuItem.Image = CType(resources.GetObject("AperçuavantimpressionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AperçuavantimpressionToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AperçuavantimpressionToolStripMenuItem.Name = "AperçuavantimpressionToolStripMenuItem"
        Me.AperçuavantimpressionToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.AperçuavantimpressionToolStripMenuItem.Text = "Aperçu a&vant impression"
        '
        'ImprimerToolStripMenuItem
        '
        Me.ImprimerToolStripMenuItem.Image = CType(resources.GetObject("ImprimerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimerToolStripMenuItem.Name = "ImprimerToolStripMenuItem"
        Me.ImprimerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ImprimerToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ImprimerToolStripMenuItem.Text = "&Imprimer"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(202, 6)
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.QuitterToolStripMenuItem.Text = "&Quitter"
        '
        'EditionToolStripMenuItem
        '
        Me.EditionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnnulerToolStripMenuItem, Me.RétablirToolStripMenuItem, Me.toolStripSeparator3, Me.CouperToolStripMenuItem, Me.CopierToolStripMenuItem, Me.CollerToolStripMenuItem, Me.toolStripSeparator4, Me.ImageToolStripMenuItem1})
        Me.EditionToolStripMenuItem.Name = "EditionToolStripMenuItem"
        Me.EditionToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.EditionToolStripMenuItem.Text = "&Edition"
        '
        'AnnulerToolStripMenuItem
        '
        Me.AnnulerToolStripMenuItem.Name = "AnnulerToolStripMenuItem"
        Me.AnnulerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.AnnulerToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.AnnulerToolStripMenuItem.Text = "&Annuler"
        '
        'RétablirToolStripMenuItem
        '
        Me.RétablirToolStripMenuItem.Name = "RétablirToolStripMenuItem"
        Me.RétablirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RétablirToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.RétablirToolStripMenuItem.Text = "&Rétablir"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(154, 6)
        '
        'CouperToolStripMenuItem
        '
        Me.CouperToolStripMenuItem.Image = CType(resources.GetObject("CouperToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CouperToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CouperToolStripMenuItem.Name = "CouperToolStripMenuItem"
        Me.CouperToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CouperToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.CouperToolStripMenuItem.Text = "&Couper"
        '
        'CopierToolStripMenuItem
        '
        Me.CopierToolStripMenuItem.Image = CType(resources.GetObject("CopierToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopierToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopierToolStripMenuItem.Name = "CopierToolStripMenuItem"
        Me.CopierToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopierToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.CopierToolStripMenuItem.Text = "Co&pier"
        '
        'CollerToolStripMenuItem
        '
        Me.CollerToolStripMenuItem.Image = CType(resources.GetObject("CollerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CollerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CollerToolStripMenuItem.Name = "CollerToolStripMenuItem"
        Me.CollerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.CollerToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.CollerToolStripMenuItem.Text = "Co&ller"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(154, 6)
        '
        'ImageToolStripMenuItem1
        '
        Me.ImageToolStripMenuItem1.Name = "ImageToolStripMenuItem1"
        Me.ImageToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.ImageToolStripMenuItem1.Text = "Insertion image"
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PoliceToolStripMenuItem, Me.AlignerToolStripMenuItem, Me.StyleDePuceToolStripMenuItem})
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.FormatToolStripMenuItem.Text = "Format"
        '
        'PoliceToolStripMenuItem
        '
        Me.PoliceToolStripMenuItem.Name = "PoliceToolStripMenuItem"
        Me.PoliceToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PoliceToolStripMenuItem.Text = "Police..."
        '
        'AlignerToolStripMenuItem
        '
        Me.AlignerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AGaucheToolStripMenuItem, Me.AuCentreToolStripMenuItem, Me.ÀDroiteToolStripMenuItem})
        Me.AlignerToolStripMenuItem.Name = "AlignerToolStripMenuItem"
        Me.AlignerToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AlignerToolStripMenuItem.Text = "Aligner"
        '
        'AGaucheToolStripMenuItem
        '
        Me.AGaucheToolStripMenuItem.Name = "AGaucheToolStripMenuItem"
        Me.AGaucheToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.AGaucheToolStripMenuItem.Text = "Gauche"
        '
        'AuCentreToolStripMenuItem
        '
        Me.AuCentreToolStripMenuItem.Name = "AuCentreToolStripMenuItem"
        Me.AuCentreToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.AuCentreToolStripMenuItem.Text = "Centre"
        '
        'ÀDroiteToolStripMenuItem
        '
        Me.ÀDroiteToolStripMenuItem.Name = "ÀDroiteToolStripMenuItem"
        Me.ÀDroiteToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.ÀDroiteToolStripMenuItem.Text = "Droite"
        '
        'StyleDePuceToolStripMenuItem
        '
        Me.StyleDePuceToolStripMenuItem.Name = "StyleDePuceToolStripMenuItem"
        Me.StyleDePuceToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.StyleDePuceToolStripMenuItem.Text = "Style de puce"
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.RichTextBox1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(792, 517)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(792, 542)
        Me.ToolStripContainer1.TabIndex = 7
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.AcceptsTab = True
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(792, 517)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NouveauToolStripButton, Me.OuvrirToolStripButton, Me.EnregistrerToolStripButton, Me.toolStripSeparator6, Me.CouperToolStripButton, Me.CopierToolStripButton, Me.CollerToolStripButton, Me.toolStripSeparator7, Me.AnnulerStripButton, Me.retablirStripButton, Me.ToolStripSeparator10, Me.GrasStripButton, Me.ItalicStripButton, Me.soulignerStripButton, Me.barrerStripButton, Me.ToolStripSeparator8, Me.cboFontFamily, Me.policeStripButton, Me.cboTaille, Me.couleurtexteStripButton, Me.couleurfondToolStripButton, Me.ToolStripSeparator9, Me.retraitStripButton, Me.retirerretraitStripButton, Me.AlignementGaucheToolstripButton, Me.centrerToolStripButton1, Me.AlignementdroitToolStripButton, Me.ToolStripSeparator11, Me.pucesStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(731, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NouveauToolStripButton
        '
        Me.NouveauToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NouveauToolStripButton.Image = CType(resources.GetObject("NouveauToolStripButton.Image"), System.Drawing.Image)
        Me.NouveauToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NouveauToolStripButton.Name = "NouveauToolStripButton"
        Me.NouveauToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NouveauToolStripButton.Text = "&Nouveau"
        '
        'OuvrirToolStripButton
        '
        Me.OuvrirToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OuvrirToolStripButton.Image = CType(resources.GetObject("OuvrirToolStripButton.Image"), System.Drawing.Image)
        Me.OuvrirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OuvrirToolStripButton.Name = "OuvrirToolStripButton"
        Me.OuvrirToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OuvrirToolStripButton.Text = "&Ouvrir"
        '
        'EnregistrerToolStripButton
        '
        Me.EnregistrerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EnregistrerToolStripButton.Image = CType(resources.GetObject("EnregistrerToolStripButton.Image"), System.Drawing.Image)
        Me.EnregistrerToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EnregistrerToolStripButton.Name = "EnregistrerToolStripButton"
        Me.EnregistrerToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.EnregistrerToolStripButton.Text = "&Enregistrer"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'CouperToolStripButton
        '
        Me.CouperToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CouperToolStripButton.Image = CType(resources.GetObject("CouperToolStripButton.Image"), System.Drawing.Image)
        Me.CouperToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CouperToolStripButton.Name = "CouperToolStripButton"
        Me.CouperToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CouperToolStripButton.Text = "C&ouper"
        '
        'CopierToolStripButton
        '
        Me.CopierToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopierToolStripButton.Image = CType(resources.GetObject("CopierToolStripButton.Image"), System.Drawing.Image)
        Me.CopierToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopierToolStripButton.Name = "CopierToolStripButton"
        Me.CopierToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopierToolStripButton.Text = "Co&pier"
        '
        'CollerToolStripButton
        '
        Me.CollerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CollerToolStripButton.Image = CType(resources.GetObject("CollerToolStripButton.Image"), System.Drawing.Image)
        Me.CollerToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CollerToolStripButton.Name = "CollerToolStripButton"
        Me.CollerToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CollerToolStripButton.Text = "Co&ller"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'AnnulerStripButton
        '
        Me.AnnulerStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AnnulerStripButton.Image = CType(resources.GetObject("AnnulerStripButton.Image"), System.Drawing.Image)
        Me.AnnulerStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AnnulerStripButton.Name = "AnnulerStripButton"
        Me.AnnulerStripButton.Size = New System.Drawing.Size(23, 22)
        Me.AnnulerStripButton.Text = "ToolStripButton9"
        Me.AnnulerStripButton.ToolTipText = "Annuler"
        '
        'retablirStripButton
        '
        Me.retablirStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.retablirStripButton.Image = CType(resources.GetObject("retablirStripButton.Image"), System.Drawing.Image)
        Me.retablirStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.retablirStripButton.Name = "retablirStripButton"
        Me.retablirStripButton.Size = New System.Drawing.Size(23, 22)
        Me.retablirStripButton.Text = "ToolStripButton10"
        Me.retablirStripButton.ToolTipText = "Rétablir"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'GrasStripButton
        '
        Me.GrasStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GrasStripButton.Image = CType(resources.GetObject("GrasStripButton.Image"), System.Drawing.Image)
        Me.GrasStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GrasStripButton.Name = "GrasStripButton"
        Me.GrasStripButton.Size = New System.Drawing.Size(23, 22)
        Me.GrasStripButton.Text = "ToolStripButton1"
        Me.GrasStripButton.ToolTipText = "Gras"
        '
        'ItalicStripButton
        '
        Me.ItalicStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ItalicStripButton.Image = CType(resources.GetObject("ItalicStripButton.Image"), System.Drawing.Image)
        Me.ItalicStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ItalicStripButton.Name = "ItalicStripButton"
        Me.ItalicStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ItalicStripButton.Text = "ToolStripButton2"
        Me.ItalicStripButton.ToolTipText = "Italique"
        '
        'soulignerStripButton
        '
        Me.soulignerStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.soulignerStripButton.Image = CType(resources.GetObject("soulignerStripButton.Image"), System.Drawing.Image)
        Me.soulignerStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.soulignerStripButton.Name = "soulignerStripButton"
        Me.soulignerStripButton.Size = New System.Drawing.Size(23, 22)
        Me.soulignerStripButton.Text = "ToolStripButton3"
        Me.soulignerStripButton.ToolTipText = "Souligné"
        '
        'barrerStripButton
        '
        Me.barrerStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.barrerStripButton.Image = CType(resources.GetObject("barrerStripButton.Image"), System.Drawing.Image)
        Me.barrerStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.barrerStripButton.Name = "barrerStripButton"
        Me.barrerStripButton.Size = New System.Drawing.Size(23, 22)
        Me.barrerStripButton.Text = "ToolStripButton4"
        Me.barrerStripButton.ToolTipText = "Barré"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'cboFontFamily
        '
        Me.cboFontFamily.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontFamily.Name = "cboFontFamily"
        Me.cboFontFamily.Size = New System.Drawing.Size(121, 25)
        '
        'policeStripButton
        '
        Me.policeStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.policeStripButton.Image = CType(resources.GetObject("policeStripButton.Image"), System.Drawing.Image)
        Me.policeStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.policeStripButton.Name = "policeStripButton"
        Me.policeStripButton.Size = New System.Drawing.Size(23, 22)
        Me.policeStripButton.Text = "&?"
        '
        'cboTaille
        '
        Me.cboTaille.DropDownWidth = 50
        Me.cboTaille.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.cboTaille.MaxLength = 3
        Me.cboTaille.Name = "cboTaille"
        Me.cboTaille.Size = New System.Drawing.Size(75, 25)
        '
        'couleurtexteStripButton
        '
        Me.couleurtexteStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.couleurtexteStripButton.Image = CType(resources.GetObject("couleurtexteStripButton.Image"), System.Drawing.Image)
        Me.couleurtexteStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.couleurtexteStripButton.Name = "couleurtexteStripButton"
        Me.couleurtexteStripButton.Size = New System.Drawing.Size(23, 22)
        Me.couleurtexteStripButton.Text = "ToolStripButton5"
        Me.couleurtexteStripButton.ToolTipText = "Couleur de la fonte"
        '
        'couleurfondToolStripButton
        '
        Me.couleurfondToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.couleurfondToolStripButton.Image = CType(resources.GetObject("couleurfondToolStripButton.Image"), System.Drawing.Image)
        Me.couleurfondToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.couleurfondToolStripButton.Name = "couleurfondToolStripButton"
        Me.couleurfondToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.couleurfondToolStripButton.ToolTipText = "Surligné"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'retraitStripButton
        '
        Me.retraitStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.retraitStripButton.Image = CType(resources.GetObject("retraitStripButton.Image"), System.Drawing.Image)
        Me.retraitStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.retraitStripButton.Name = "retraitStripButton"
        Me.retraitStripButton.Size = New System.Drawing.Size(23, 22)
        Me.retraitStripButton.Text = "ToolStripButton6"
        Me.retraitStripButton.ToolTipText = "Retrait à droite"
        '
        'retirerretraitStripButton
        '
        Me.retirerretraitStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.retirerretraitStripButton.Image = CType(resources.GetObject("retirerretraitStripButton.Image"), System.Drawing.Image)
        Me.retirerretraitStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.retirerretraitStripButton.Name = "retirerretraitStripButton"
        Me.retirerretraitStripButton.Size = New System.Drawing.Size(23, 22)
        Me.retirerretraitStripButton.Text = "ToolStripButton7"
        Me.retirerretraitStripButton.ToolTipText = "Retrait à gauche"
        '
        'AlignementGaucheToolstripButton
        '
        Me.AlignementGaucheToolstripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignementGaucheToolstripButton.Image = CType(resources.GetObject("AlignementGaucheToolstripButton.Image"), System.Drawing.Image)
        Me.AlignementGaucheToolstripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignementGaucheToolstripButton.Name = "AlignementGaucheToolstripButton"
        Me.AlignementGaucheToolstripButton.Size = New System.Drawing.Size(23, 22)
        Me.AlignementGaucheToolstripButton.Text = "ToolStripButton1"
        Me.AlignementGaucheToolstripButton.ToolTipText = "Aligner à gauche"
        '
        'centrerToolStripButton1
        '
        Me.centrerToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.centrerToolStripButton1.Image = CType(resources.GetObject("centrerToolStripButton1.Image"), System.Drawing.Image)
        Me.centrerToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.centrerToolStripButton1.Name = "centrerToolStripButton1"
        Me.centrerToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.centrerToolStripButton1.Text = "ToolStripButton1"
        Me.centrerToolStripButton1.ToolTipText = "Centrer"
        '
        'AlignementdroitToolStripButton
        '
        Me.AlignementdroitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignementdroitToolStripButton.Image = CType(resources.GetObject("AlignementdroitToolStripButton.Image"), System.Drawing.Image)
        Me.AlignementdroitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignementdroitToolStripButton.Name = "AlignementdroitToolStripButton"
        Me.AlignementdroitToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.AlignementdroitToolStripButton.Text = "ToolStripButton2"
        Me.AlignementdroitToolStripButton.ToolTipText = "Aligner à droite"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'pucesStripButton
        '
        Me.pucesStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.pucesStripButton.Image = CType(resources.GetObject("pucesStripButton.Image"), System.Drawing.Image)
        Me.pucesStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.pucesStripButton.Name = "pucesStripButton"
        Me.pucesStripButton.Size = New System.Drawing.Size(23, 22)
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEdit"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Note de calcul"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FichierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OuvrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnregistrerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrersousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AperçuavantimpressionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnulerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RétablirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CouperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PoliceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlignerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AGaucheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuCentreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÀDroiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StyleDePuceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NouveauToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OuvrirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EnregistrerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CouperToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopierToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CollerToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AnnulerStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents retablirStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrasStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ItalicStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents soulignerStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents barrerStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboFontFamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents policeStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboTaille As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents couleurtexteStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents couleurfondToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents retraitStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents retirerretraitStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlignementGaucheToolstripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents centrerToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AlignementdroitToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pucesStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ImageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class
