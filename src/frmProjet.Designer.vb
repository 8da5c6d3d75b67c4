Option Strict On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjet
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
    'Vous pouvez la modifier à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProjet))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextNom = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAnnuler = New System.Windows.Forms.Button
        Me.Texta = New System.Windows.Forms.TextBox
        Me.Textb = New System.Windows.Forms.TextBox
        Me.Texth1 = New System.Windows.Forms.TextBox
        Me.Textpl = New System.Windows.Forms.TextBox
        Me.Textmur = New System.Windows.Forms.TextBox
        Me.Textplutil = New System.Windows.Forms.TextBox
        Me.Textd = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Textrend = New System.Windows.Forms.TextBox
        Me.Textnb = New System.Windows.Forms.TextBox
        Me.Textflux = New System.Windows.Forms.TextBox
        Me.TextEcl = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(308, 49)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(371, 264)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nom du local :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Dimensions géométrique du local :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(49, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "b (m) "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "a (m) "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(171, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Coefficient de réflexion des parois :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Coefficient de dépréciation"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(146, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Hauteur du plan utile   h1 (m) "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 324)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(147, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Caractéristiques du luminaire :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(49, 260)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Plan utile"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(49, 235)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Mur"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(49, 204)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Plafond "
        '
        'TextNom
        '
        Me.TextNom.Location = New System.Drawing.Point(110, 12)
        Me.TextNom.Name = "TextNom"
        Me.TextNom.Size = New System.Drawing.Size(148, 20)
        Me.TextNom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(456, 419)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(94, 21)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnAnnuler
        '
        Me.btnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnuler.Location = New System.Drawing.Point(582, 420)
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.Size = New System.Drawing.Size(94, 21)
        Me.btnAnnuler.TabIndex = 1
        Me.btnAnnuler.Text = "Annuler"
        Me.btnAnnuler.UseVisualStyleBackColor = True
        '
        'Texta
        '
        Me.Texta.Location = New System.Drawing.Point(97, 75)
        Me.Texta.Name = "Texta"
        Me.Texta.Size = New System.Drawing.Size(56, 20)
        Me.Texta.TabIndex = 3
        '
        'Textb
        '
        Me.Textb.Location = New System.Drawing.Point(97, 104)
        Me.Textb.Name = "Textb"
        Me.Textb.Size = New System.Drawing.Size(56, 20)
        Me.Textb.TabIndex = 4
        '
        'Texth1
        '
        Me.Texth1.Location = New System.Drawing.Point(172, 148)
        Me.Texth1.Name = "Texth1"
        Me.Texth1.Size = New System.Drawing.Size(56, 20)
        Me.Texth1.TabIndex = 5
        '
        'Textpl
        '
        Me.Textpl.Location = New System.Drawing.Point(105, 204)
        Me.Textpl.Name = "Textpl"
        Me.Textpl.Size = New System.Drawing.Size(56, 20)
        Me.Textpl.TabIndex = 6
        '
        'Textmur
        '
        Me.Textmur.Location = New System.Drawing.Point(105, 232)
        Me.Textmur.Name = "Textmur"
        Me.Textmur.Size = New System.Drawing.Size(56, 20)
        Me.Textmur.TabIndex = 7
        '
        'Textplutil
        '
        Me.Textplutil.Location = New System.Drawing.Point(105, 257)
        Me.Textplutil.Name = "Textplutil"
        Me.Textplutil.Size = New System.Drawing.Size(56, 20)
        Me.Textplutil.TabIndex = 8
        '
        'Textd
        '
        Me.Textd.Location = New System.Drawing.Point(171, 293)
        Me.Textd.Name = "Textd"
        Me.Textd.Size = New System.Drawing.Size(56, 20)
        Me.Textd.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 347)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(201, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Puissance de la lampe ou tube (Lumens) "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(339, 347)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Nombre de lampes par luminaire "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 374)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(121, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Rendement du luminaire"
        '
        'Textrend
        '
        Me.Textrend.Location = New System.Drawing.Point(240, 378)
        Me.Textrend.Name = "Textrend"
        Me.Textrend.Size = New System.Drawing.Size(56, 20)
        Me.Textrend.TabIndex = 12
        '
        'Textnb
        '
        Me.Textnb.Location = New System.Drawing.Point(514, 344)
        Me.Textnb.Name = "Textnb"
        Me.Textnb.Size = New System.Drawing.Size(56, 20)
        Me.Textnb.TabIndex = 11
        '
        'Textflux
        '
        Me.Textflux.Location = New System.Drawing.Point(240, 344)
        Me.Textflux.Name = "Textflux"
        Me.Textflux.Size = New System.Drawing.Size(56, 20)
        Me.Textflux.TabIndex = 10
        '
        'TextEcl
        '
        Me.TextEcl.Location = New System.Drawing.Point(288, 424)
        Me.TextEcl.Name = "TextEcl"
        Me.TextEcl.Size = New System.Drawing.Size(56, 20)
        Me.TextEcl.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(20, 427)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(262, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Niveau d'éclairement demandé dans le local (en Lux)  "
        '
        'frmProjet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnuler
        Me.ClientSize = New System.Drawing.Size(717, 466)
        Me.Controls.Add(Me.TextEcl)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Textrend)
        Me.Controls.Add(Me.Textnb)
        Me.Controls.Add(Me.Textflux)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Textd)
        Me.Controls.Add(Me.Textplutil)
        Me.Controls.Add(Me.Textmur)
        Me.Controls.Add(Me.Textpl)
        Me.Controls.Add(Me.Texth1)
        Me.Controls.Add(Me.Textb)
        Me.Controls.Add(Me.Texta)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TextNom)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmProjet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caractéristique du projet"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextNom As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAnnuler As System.Windows.Forms.Button
    Friend WithEvents Texta As System.Windows.Forms.TextBox
    Friend WithEvents Textb As System.Windows.Forms.TextBox
    Friend WithEvents Texth1 As System.Windows.Forms.TextBox
    Friend WithEvents Textpl As System.Windows.Forms.TextBox
    Friend WithEvents Textmur As System.Windows.Forms.TextBox
    Friend WithEvents Textplutil As System.Windows.Forms.TextBox
    Friend WithEvents Textd As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Textrend As System.Windows.Forms.TextBox
    Friend WithEvents Textnb As System.Windows.Forms.TextBox
    Friend WithEvents Textflux As System.Windows.Forms.TextBox
    Friend WithEvents TextEcl As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
