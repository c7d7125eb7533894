<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Canopix
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Canopix))
        Me.img = New System.Windows.Forms.PictureBox
        Me.numnb = New System.Windows.Forms.NumericUpDown
        Me.numangle = New System.Windows.Forms.NumericUpDown
        Me.numeladp = New System.Windows.Forms.NumericUpDown
        Me.numpente = New System.Windows.Forms.NumericUpDown
        Me.btngen = New System.Windows.Forms.Button
        Me.etinb = New System.Windows.Forms.Label
        Me.etiangle = New System.Windows.Forms.Label
        Me.etieladp = New System.Windows.Forms.Label
        Me.numisf = New System.Windows.Forms.NumericUpDown
        Me.etiisf = New System.Windows.Forms.Label
        Me.etipente = New System.Windows.Forms.Label
        Me.etipct = New System.Windows.Forms.Label
        Me.grpcouleur = New System.Windows.Forms.GroupBox
        Me.etisol = New System.Windows.Forms.Label
        Me.etiveg = New System.Windows.Forms.Label
        Me.eticiel = New System.Windows.Forms.Label
        Me.btnsol = New System.Windows.Forms.Button
        Me.btnveg = New System.Windows.Forms.Button
        Me.btnciel = New System.Windows.Forms.Button
        Me.dlgcouleur = New System.Windows.Forms.ColorDialog
        Me.numpct = New System.Windows.Forms.NumericUpDown
        Me.etitaille = New System.Windows.Forms.Label
        Me.numtaille = New System.Windows.Forms.NumericUpDown
        Me.grpdir = New System.Windows.Forms.GroupBox
        Me.selnorm = New System.Windows.Forms.RadioButton
        Me.selvertic = New System.Windows.Forms.RadioButton
        Me.btnaprop = New System.Windows.Forms.Button
        CType(Me.img, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numnb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numangle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numeladp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numpente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numisf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpcouleur.SuspendLayout()
        CType(Me.numpct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numtaille, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpdir.SuspendLayout()
        Me.SuspendLayout()
        '
        'img
        '
        Me.img.BackColor = System.Drawing.Color.Black
        Me.img.Location = New System.Drawing.Point(159, 8)
        Me.img.Name = "img"
        Me.img.Size = New System.Drawing.Size(625, 625)
        Me.img.TabIndex = 0
        Me.img.TabStop = False
        '
        'numnb
        '
        Me.numnb.Location = New System.Drawing.Point(75, 10)
        Me.numnb.Maximum = New Decimal(New Integer() {26, 0, 0, 0})
        Me.numnb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numnb.Name = "numnb"
        Me.numnb.Size = New System.Drawing.Size(68, 20)
        Me.numnb.TabIndex = 1
        Me.numnb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numnb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numangle
        '
        Me.numangle.Location = New System.Drawing.Point(75, 115)
        Me.numangle.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.numangle.Name = "numangle"
        Me.numangle.Size = New System.Drawing.Size(67, 20)
        Me.numangle.TabIndex = 4
        Me.numangle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numangle.Value = New Decimal(New Integer() {56, 0, 0, 0})
        '
        'numeladp
        '
        Me.numeladp.DecimalPlaces = 2
        Me.numeladp.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numeladp.Location = New System.Drawing.Point(75, 140)
        Me.numeladp.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numeladp.Name = "numeladp"
        Me.numeladp.ReadOnly = True
        Me.numeladp.Size = New System.Drawing.Size(67, 20)
        Me.numeladp.TabIndex = 5
        Me.numeladp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numeladp.Value = New Decimal(New Integer() {101, 0, 0, 131072})
        '
        'numpente
        '
        Me.numpente.DecimalPlaces = 1
        Me.numpente.Location = New System.Drawing.Point(75, 175)
        Me.numpente.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.numpente.Name = "numpente"
        Me.numpente.Size = New System.Drawing.Size(67, 20)
        Me.numpente.TabIndex = 6
        Me.numpente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btngen
        '
        Me.btngen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btngen.Location = New System.Drawing.Point(14, 445)
        Me.btngen.Name = "btngen"
        Me.btngen.Size = New System.Drawing.Size(128, 25)
        Me.btngen.TabIndex = 15
        Me.btngen.Text = "generate picture(s)"
        Me.btngen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btngen.UseVisualStyleBackColor = True
        '
        'etinb
        '
        Me.etinb.AutoSize = True
        Me.etinb.Location = New System.Drawing.Point(12, 12)
        Me.etinb.Name = "etinb"
        Me.etinb.Size = New System.Drawing.Size(44, 13)
        Me.etinb.TabIndex = 6
        Me.etinb.Text = "pictures"
        '
        'etiangle
        '
        Me.etiangle.AutoSize = True
        Me.etiangle.Location = New System.Drawing.Point(12, 117)
        Me.etiangle.Name = "etiangle"
        Me.etiangle.Size = New System.Drawing.Size(36, 13)
        Me.etiangle.TabIndex = 7
        Me.etiangle.Text = "MLA °"
        '
        'etieladp
        '
        Me.etieladp.AutoSize = True
        Me.etieladp.Location = New System.Drawing.Point(12, 142)
        Me.etieladp.Name = "etieladp"
        Me.etieladp.Size = New System.Drawing.Size(42, 13)
        Me.etieladp.TabIndex = 8
        Me.etieladp.Text = "ELADP"
        '
        'numisf
        '
        Me.numisf.DecimalPlaces = 2
        Me.numisf.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numisf.Location = New System.Drawing.Point(75, 80)
        Me.numisf.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numisf.Name = "numisf"
        Me.numisf.Size = New System.Drawing.Size(67, 20)
        Me.numisf.TabIndex = 3
        Me.numisf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numisf.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'etiisf
        '
        Me.etiisf.AutoSize = True
        Me.etiisf.Location = New System.Drawing.Point(12, 82)
        Me.etiisf.Name = "etiisf"
        Me.etiisf.Size = New System.Drawing.Size(23, 13)
        Me.etiisf.TabIndex = 10
        Me.etiisf.Text = "LAI"
        '
        'etipente
        '
        Me.etipente.AutoSize = True
        Me.etipente.Location = New System.Drawing.Point(12, 177)
        Me.etipente.Name = "etipente"
        Me.etipente.Size = New System.Drawing.Size(39, 13)
        Me.etipente.TabIndex = 11
        Me.etipente.Text = "slope °"
        '
        'etipct
        '
        Me.etipct.AutoSize = True
        Me.etipct.Location = New System.Drawing.Point(12, 202)
        Me.etipct.Name = "etipct"
        Me.etipct.Size = New System.Drawing.Size(43, 13)
        Me.etipct.TabIndex = 13
        Me.etipct.Text = "slope %"
        '
        'grpcouleur
        '
        Me.grpcouleur.Controls.Add(Me.etisol)
        Me.grpcouleur.Controls.Add(Me.etiveg)
        Me.grpcouleur.Controls.Add(Me.eticiel)
        Me.grpcouleur.Controls.Add(Me.btnsol)
        Me.grpcouleur.Controls.Add(Me.btnveg)
        Me.grpcouleur.Controls.Add(Me.btnciel)
        Me.grpcouleur.Location = New System.Drawing.Point(14, 320)
        Me.grpcouleur.Name = "grpcouleur"
        Me.grpcouleur.Size = New System.Drawing.Size(130, 110)
        Me.grpcouleur.TabIndex = 11
        Me.grpcouleur.TabStop = False
        Me.grpcouleur.Text = "coulours"
        '
        'etisol
        '
        Me.etisol.AutoSize = True
        Me.etisol.Location = New System.Drawing.Point(6, 83)
        Me.etisol.Name = "etisol"
        Me.etisol.Size = New System.Drawing.Size(22, 13)
        Me.etisol.TabIndex = 14
        Me.etisol.Text = "soil"
        '
        'etiveg
        '
        Me.etiveg.AutoSize = True
        Me.etiveg.Location = New System.Drawing.Point(4, 53)
        Me.etiveg.Name = "etiveg"
        Me.etiveg.Size = New System.Drawing.Size(57, 13)
        Me.etiveg.TabIndex = 13
        Me.etiveg.Text = "vegetation"
        '
        'eticiel
        '
        Me.eticiel.AutoSize = True
        Me.eticiel.Location = New System.Drawing.Point(6, 23)
        Me.eticiel.Name = "eticiel"
        Me.eticiel.Size = New System.Drawing.Size(23, 13)
        Me.eticiel.TabIndex = 12
        Me.eticiel.Text = "sky"
        '
        'btnsol
        '
        Me.btnsol.BackColor = System.Drawing.Color.Brown
        Me.btnsol.Location = New System.Drawing.Point(67, 80)
        Me.btnsol.Name = "btnsol"
        Me.btnsol.Size = New System.Drawing.Size(50, 19)
        Me.btnsol.TabIndex = 14
        Me.btnsol.UseVisualStyleBackColor = False
        '
        'btnveg
        '
        Me.btnveg.BackColor = System.Drawing.Color.Green
        Me.btnveg.Location = New System.Drawing.Point(67, 50)
        Me.btnveg.Name = "btnveg"
        Me.btnveg.Size = New System.Drawing.Size(50, 19)
        Me.btnveg.TabIndex = 13
        Me.btnveg.UseVisualStyleBackColor = False
        '
        'btnciel
        '
        Me.btnciel.BackColor = System.Drawing.Color.SkyBlue
        Me.btnciel.Location = New System.Drawing.Point(67, 20)
        Me.btnciel.Name = "btnciel"
        Me.btnciel.Size = New System.Drawing.Size(50, 19)
        Me.btnciel.TabIndex = 12
        Me.btnciel.UseVisualStyleBackColor = False
        '
        'numpct
        '
        Me.numpct.DecimalPlaces = 1
        Me.numpct.Location = New System.Drawing.Point(75, 200)
        Me.numpct.Maximum = New Decimal(New Integer() {5729, 0, 0, 0})
        Me.numpct.Name = "numpct"
        Me.numpct.Size = New System.Drawing.Size(67, 20)
        Me.numpct.TabIndex = 7
        Me.numpct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'etitaille
        '
        Me.etitaille.AutoSize = True
        Me.etitaille.Location = New System.Drawing.Point(12, 47)
        Me.etitaille.Name = "etitaille"
        Me.etitaille.Size = New System.Drawing.Size(45, 13)
        Me.etitaille.TabIndex = 15
        Me.etitaille.Text = "size (px)"
        '
        'numtaille
        '
        Me.numtaille.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numtaille.Location = New System.Drawing.Point(75, 45)
        Me.numtaille.Maximum = New Decimal(New Integer() {1625, 0, 0, 0})
        Me.numtaille.Minimum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.numtaille.Name = "numtaille"
        Me.numtaille.Size = New System.Drawing.Size(67, 20)
        Me.numtaille.TabIndex = 2
        Me.numtaille.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numtaille.Value = New Decimal(New Integer() {625, 0, 0, 0})
        '
        'grpdir
        '
        Me.grpdir.Controls.Add(Me.selnorm)
        Me.grpdir.Controls.Add(Me.selvertic)
        Me.grpdir.Location = New System.Drawing.Point(14, 235)
        Me.grpdir.Name = "grpdir"
        Me.grpdir.Size = New System.Drawing.Size(130, 75)
        Me.grpdir.TabIndex = 8
        Me.grpdir.TabStop = False
        Me.grpdir.Text = "viewing"
        '
        'selnorm
        '
        Me.selnorm.AutoSize = True
        Me.selnorm.Location = New System.Drawing.Point(10, 45)
        Me.selnorm.Name = "selnorm"
        Me.selnorm.Size = New System.Drawing.Size(56, 17)
        Me.selnorm.TabIndex = 10
        Me.selnorm.Text = "normal"
        Me.selnorm.UseVisualStyleBackColor = True
        '
        'selvertic
        '
        Me.selvertic.AutoSize = True
        Me.selvertic.Checked = True
        Me.selvertic.Location = New System.Drawing.Point(10, 20)
        Me.selvertic.Name = "selvertic"
        Me.selvertic.Size = New System.Drawing.Size(59, 17)
        Me.selvertic.TabIndex = 9
        Me.selvertic.TabStop = True
        Me.selvertic.Text = "vertical"
        Me.selvertic.UseVisualStyleBackColor = True
        '
        'btnaprop
        '
        Me.btnaprop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaprop.Location = New System.Drawing.Point(14, 480)
        Me.btnaprop.Name = "btnaprop"
        Me.btnaprop.Size = New System.Drawing.Size(128, 25)
        Me.btnaprop.TabIndex = 16
        Me.btnaprop.Text = "about..."
        Me.btnaprop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnaprop.UseVisualStyleBackColor = True
        '
        'Canopix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 638)
        Me.Controls.Add(Me.btnaprop)
        Me.Controls.Add(Me.grpdir)
        Me.Controls.Add(Me.numtaille)
        Me.Controls.Add(Me.etitaille)
        Me.Controls.Add(Me.grpcouleur)
        Me.Controls.Add(Me.etipct)
        Me.Controls.Add(Me.numpct)
        Me.Controls.Add(Me.etipente)
        Me.Controls.Add(Me.etiisf)
        Me.Controls.Add(Me.numisf)
        Me.Controls.Add(Me.etieladp)
        Me.Controls.Add(Me.etiangle)
        Me.Controls.Add(Me.etinb)
        Me.Controls.Add(Me.btngen)
        Me.Controls.Add(Me.numpente)
        Me.Controls.Add(Me.numeladp)
        Me.Controls.Add(Me.numangle)
        Me.Controls.Add(Me.numnb)
        Me.Controls.Add(Me.img)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Canopix"
        Me.Text = "Canopix"
        CType(Me.img, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numnb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numangle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numeladp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numpente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numisf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpcouleur.ResumeLayout(False)
        Me.grpcouleur.PerformLayout()
        CType(Me.numpct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numtaille, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpdir.ResumeLayout(False)
        Me.grpdir.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents numtaille As System.Windows.Forms.NumericUpDown
    Friend etitaille As System.Windows.Forms.Label
    Friend WithEvents img As System.Windows.Forms.PictureBox
    Friend WithEvents numnb As System.Windows.Forms.NumericUpDown
    Friend WithEvents numangle As System.Windows.Forms.NumericUpDown
    Friend WithEvents numeladp As System.Windows.Forms.NumericUpDown
    Friend WithEvents numpente As System.Windows.Forms.NumericUpDown
    Friend WithEvents btngen As System.Windows.Forms.Button
    Friend etinb As System.Windows.Forms.Label
    Friend etiangle As System.Windows.Forms.Label
    Friend etieladp As System.Windows.Forms.Label
    Friend WithEvents numisf As System.Windows.Forms.NumericUpDown
    Friend etiisf As System.Windows.Forms.Label
    Friend etipente As System.Windows.Forms.Label
    Friend etipct As System.Windows.Forms.Label
    Friend grpcouleur As System.Windows.Forms.GroupBox
    Friend WithEvents btnsol As System.Windows.Forms.Button
    Friend WithEvents btnveg As System.Windows.Forms.Button
    Friend WithEvents btnciel As System.Windows.Forms.Button
    Friend WithEvents dlgcouleur As System.Windows.Forms.ColorDialog
    Friend etisol As System.Windows.Forms.Label
    Friend etiveg As System.Windows.Forms.Label
    Friend eticiel As System.Windows.Forms.Label
    Friend WithEvents numpct As System.Windows.Forms.NumericUpDown
    Friend grpdir As System.Windows.Forms.GroupBox
    Friend WithEvents selnorm As System.Windows.Forms.RadioButton
    Friend WithEvents selvertic As System.Windows.Forms.RadioButton
    Friend WithEvents btnaprop As System.Windows.Forms.Button

End Class
