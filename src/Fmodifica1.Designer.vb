<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fmodifica1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fmodifica1))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.GRdichiarante = New System.Windows.Forms.GroupBox
        Me.Tqualita = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Tdatanascita = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Tprovnascita = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Tluogonascita = New System.Windows.Forms.TextBox
        Me.Rfemminile = New System.Windows.Forms.RadioButton
        Me.Label39 = New System.Windows.Forms.Label
        Me.Rmaschile = New System.Windows.Forms.RadioButton
        Me.Tprovresidenza = New System.Windows.Forms.TextBox
        Me.Tnome = New System.Windows.Forms.TextBox
        Me.Tcivico = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Tresidenza = New System.Windows.Forms.TextBox
        Me.Tcognome = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Tindirizzo = New System.Windows.Forms.TextBox
        Me.Tcodicefiscale = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.GRdichiarazione = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Tdatadichiarazione = New System.Windows.Forms.DateTimePicker
        Me.Tdichiarazione = New System.Windows.Forms.TextBox
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.Bdichiarante = New System.Windows.Forms.ToolStripButton
        Me.Bdichiarazione = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.Bapplica = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.STselezione = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.GRdichiarante.SuspendLayout()
        Me.GRdichiarazione.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Controls.Add(Me.ToolStrip4)
        Me.Panel2.Controls.Add(Me.StatusStrip1)
        Me.Panel2.Location = New System.Drawing.Point(1, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1159, 429)
        Me.Panel2.TabIndex = 41
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.GRdichiarante)
        Me.FlowLayoutPanel1.Controls.Add(Me.GRdichiarazione)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(127, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1003, 346)
        Me.FlowLayoutPanel1.TabIndex = 46
        '
        'GRdichiarante
        '
        Me.GRdichiarante.Controls.Add(Me.Tqualita)
        Me.GRdichiarante.Controls.Add(Me.Label7)
        Me.GRdichiarante.Controls.Add(Me.Label6)
        Me.GRdichiarante.Controls.Add(Me.Tdatanascita)
        Me.GRdichiarante.Controls.Add(Me.Label4)
        Me.GRdichiarante.Controls.Add(Me.Tprovnascita)
        Me.GRdichiarante.Controls.Add(Me.Label1)
        Me.GRdichiarante.Controls.Add(Me.Tluogonascita)
        Me.GRdichiarante.Controls.Add(Me.Rfemminile)
        Me.GRdichiarante.Controls.Add(Me.Label39)
        Me.GRdichiarante.Controls.Add(Me.Rmaschile)
        Me.GRdichiarante.Controls.Add(Me.Tprovresidenza)
        Me.GRdichiarante.Controls.Add(Me.Tnome)
        Me.GRdichiarante.Controls.Add(Me.Tcivico)
        Me.GRdichiarante.Controls.Add(Me.Label26)
        Me.GRdichiarante.Controls.Add(Me.Label2)
        Me.GRdichiarante.Controls.Add(Me.Tresidenza)
        Me.GRdichiarante.Controls.Add(Me.Tcognome)
        Me.GRdichiarante.Controls.Add(Me.Label5)
        Me.GRdichiarante.Controls.Add(Me.Label23)
        Me.GRdichiarante.Controls.Add(Me.Tindirizzo)
        Me.GRdichiarante.Controls.Add(Me.Tcodicefiscale)
        Me.GRdichiarante.Controls.Add(Me.Label3)
        Me.GRdichiarante.Controls.Add(Me.Label24)
        Me.GRdichiarante.Location = New System.Drawing.Point(3, 3)
        Me.GRdichiarante.Name = "GRdichiarante"
        Me.GRdichiarante.Size = New System.Drawing.Size(484, 321)
        Me.GRdichiarante.TabIndex = 2
        Me.GRdichiarante.TabStop = False
        Me.GRdichiarante.Text = "Il sottoscritto dichiarante:"
        '
        'Tqualita
        '
        Me.Tqualita.BackColor = System.Drawing.SystemColors.Window
        Me.Tqualita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tqualita.Location = New System.Drawing.Point(75, 240)
        Me.Tqualita.Name = "Tqualita"
        Me.Tqualita.Size = New System.Drawing.Size(393, 21)
        Me.Tqualita.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 245)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "in qualità di:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(29, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Nato il:"
        '
        'Tdatanascita
        '
        Me.Tdatanascita.CustomFormat = "dd/MM/yyyy"
        Me.Tdatanascita.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Tdatanascita.Location = New System.Drawing.Point(75, 122)
        Me.Tdatanascita.Name = "Tdatanascita"
        Me.Tdatanascita.Size = New System.Drawing.Size(106, 20)
        Me.Tdatanascita.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(288, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Prov."
        '
        'Tprovnascita
        '
        Me.Tprovnascita.BackColor = System.Drawing.SystemColors.Window
        Me.Tprovnascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tprovnascita.Location = New System.Drawing.Point(326, 95)
        Me.Tprovnascita.Name = "Tprovnascita"
        Me.Tprovnascita.Size = New System.Drawing.Size(42, 21)
        Me.Tprovnascita.TabIndex = 3
        Me.Tprovnascita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Nato a:"
        '
        'Tluogonascita
        '
        Me.Tluogonascita.BackColor = System.Drawing.SystemColors.Window
        Me.Tluogonascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tluogonascita.Location = New System.Drawing.Point(75, 95)
        Me.Tluogonascita.Name = "Tluogonascita"
        Me.Tluogonascita.Size = New System.Drawing.Size(207, 21)
        Me.Tluogonascita.TabIndex = 2
        '
        'Rfemminile
        '
        Me.Rfemminile.AutoSize = True
        Me.Rfemminile.Location = New System.Drawing.Point(437, 96)
        Me.Rfemminile.Name = "Rfemminile"
        Me.Rfemminile.Size = New System.Drawing.Size(31, 17)
        Me.Rfemminile.TabIndex = 5
        Me.Rfemminile.Text = "F"
        Me.Rfemminile.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(288, 154)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 13)
        Me.Label39.TabIndex = 55
        Me.Label39.Text = "Prov."
        '
        'Rmaschile
        '
        Me.Rmaschile.AutoSize = True
        Me.Rmaschile.Checked = True
        Me.Rmaschile.Location = New System.Drawing.Point(397, 96)
        Me.Rmaschile.Name = "Rmaschile"
        Me.Rmaschile.Size = New System.Drawing.Size(34, 17)
        Me.Rmaschile.TabIndex = 4
        Me.Rmaschile.TabStop = True
        Me.Rmaschile.Text = "M"
        Me.Rmaschile.UseVisualStyleBackColor = True
        '
        'Tprovresidenza
        '
        Me.Tprovresidenza.BackColor = System.Drawing.SystemColors.Window
        Me.Tprovresidenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tprovresidenza.Location = New System.Drawing.Point(326, 149)
        Me.Tprovresidenza.Name = "Tprovresidenza"
        Me.Tprovresidenza.Size = New System.Drawing.Size(42, 21)
        Me.Tprovresidenza.TabIndex = 9
        Me.Tprovresidenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tnome
        '
        Me.Tnome.BackColor = System.Drawing.SystemColors.Window
        Me.Tnome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tnome.Location = New System.Drawing.Point(288, 68)
        Me.Tnome.Name = "Tnome"
        Me.Tnome.Size = New System.Drawing.Size(180, 21)
        Me.Tnome.TabIndex = 1
        '
        'Tcivico
        '
        Me.Tcivico.BackColor = System.Drawing.SystemColors.Window
        Me.Tcivico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tcivico.Location = New System.Drawing.Point(419, 176)
        Me.Tcivico.Name = "Tcivico"
        Me.Tcivico.Size = New System.Drawing.Size(49, 21)
        Me.Tcivico.TabIndex = 11
        Me.Tcivico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(2, 154)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(67, 13)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "Residente a:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Cognome:"
        '
        'Tresidenza
        '
        Me.Tresidenza.BackColor = System.Drawing.SystemColors.Window
        Me.Tresidenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tresidenza.Location = New System.Drawing.Point(75, 149)
        Me.Tresidenza.Name = "Tresidenza"
        Me.Tresidenza.Size = New System.Drawing.Size(207, 21)
        Me.Tresidenza.TabIndex = 8
        '
        'Tcognome
        '
        Me.Tcognome.BackColor = System.Drawing.SystemColors.Window
        Me.Tcognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tcognome.Location = New System.Drawing.Point(75, 68)
        Me.Tcognome.Name = "Tcognome"
        Me.Tcognome.Size = New System.Drawing.Size(163, 21)
        Me.Tcognome.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(206, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Codice fiscale:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(374, 181)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 13)
        Me.Label23.TabIndex = 31
        Me.Label23.Text = "Civico:"
        '
        'Tindirizzo
        '
        Me.Tindirizzo.BackColor = System.Drawing.SystemColors.Window
        Me.Tindirizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tindirizzo.Location = New System.Drawing.Point(75, 176)
        Me.Tindirizzo.Name = "Tindirizzo"
        Me.Tindirizzo.Size = New System.Drawing.Size(293, 21)
        Me.Tindirizzo.TabIndex = 10
        '
        'Tcodicefiscale
        '
        Me.Tcodicefiscale.BackColor = System.Drawing.SystemColors.Window
        Me.Tcodicefiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tcodicefiscale.Location = New System.Drawing.Point(288, 122)
        Me.Tcodicefiscale.Name = "Tcodicefiscale"
        Me.Tcodicefiscale.Size = New System.Drawing.Size(180, 21)
        Me.Tcodicefiscale.TabIndex = 7
        Me.Tcodicefiscale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(244, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Nome:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(21, 181)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "Indirizzo:"
        '
        'GRdichiarazione
        '
        Me.GRdichiarazione.Controls.Add(Me.Label8)
        Me.GRdichiarazione.Controls.Add(Me.Tdatadichiarazione)
        Me.GRdichiarazione.Controls.Add(Me.Tdichiarazione)
        Me.GRdichiarazione.Location = New System.Drawing.Point(493, 3)
        Me.GRdichiarazione.Name = "GRdichiarazione"
        Me.GRdichiarazione.Size = New System.Drawing.Size(484, 321)
        Me.GRdichiarazione.TabIndex = 3
        Me.GRdichiarazione.TabStop = False
        Me.GRdichiarazione.Text = "dichiara quanto segue:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(167, 298)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 13)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "Data da apporre sulla dichiarazione:"
        '
        'Tdatadichiarazione
        '
        Me.Tdatadichiarazione.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Tdatadichiarazione.Location = New System.Drawing.Point(349, 295)
        Me.Tdatadichiarazione.Name = "Tdatadichiarazione"
        Me.Tdatadichiarazione.Size = New System.Drawing.Size(129, 20)
        Me.Tdatadichiarazione.TabIndex = 64
        '
        'Tdichiarazione
        '
        Me.Tdichiarazione.BackColor = System.Drawing.SystemColors.Window
        Me.Tdichiarazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tdichiarazione.Location = New System.Drawing.Point(6, 19)
        Me.Tdichiarazione.Multiline = True
        Me.Tdichiarazione.Name = "Tdichiarazione"
        Me.Tdichiarazione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Tdichiarazione.Size = New System.Drawing.Size(472, 270)
        Me.Tdichiarazione.TabIndex = 0
        '
        'ToolStrip4
        '
        Me.ToolStrip4.AutoSize = False
        Me.ToolStrip4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator15, Me.Bdichiarante, Me.Bdichiarazione, Me.ToolStripSeparator3, Me.ToolStripSeparator14, Me.Bapplica, Me.ToolStripSeparator1})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip4.Size = New System.Drawing.Size(124, 407)
        Me.ToolStrip4.TabIndex = 45
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Margin = New System.Windows.Forms.Padding(0, 20, 0, 0)
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(122, 6)
        '
        'Bdichiarante
        '
        Me.Bdichiarante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Bdichiarante.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bdichiarante.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.Bdichiarante.Name = "Bdichiarante"
        Me.Bdichiarante.Size = New System.Drawing.Size(117, 19)
        Me.Bdichiarante.Text = "Dichiarante -"
        Me.Bdichiarante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bdichiarante.ToolTipText = "Dichiarante"
        '
        'Bdichiarazione
        '
        Me.Bdichiarazione.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Bdichiarazione.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bdichiarazione.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.Bdichiarazione.Name = "Bdichiarazione"
        Me.Bdichiarazione.Size = New System.Drawing.Size(117, 19)
        Me.Bdichiarazione.Text = "Dichiarazione -"
        Me.Bdichiarazione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bdichiarazione.ToolTipText = "Dichiarazione"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(122, 6)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Margin = New System.Windows.Forms.Padding(0, 128, 0, 0)
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(122, 6)
        '
        'Bapplica
        '
        Me.Bapplica.Image = My.Resources.Resources.aggiorna1
        Me.Bapplica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bapplica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bapplica.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.Bapplica.Name = "Bapplica"
        Me.Bapplica.Size = New System.Drawing.Size(117, 20)
        Me.Bapplica.Text = "Applica"
        Me.Bapplica.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(122, 6)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.STselezione})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 407)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1159, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 47
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(31, 17)
        Me.ToolStripStatusLabel3.Text = "File: "
        '
        'STselezione
        '
        Me.STselezione.AutoSize = False
        Me.STselezione.Name = "STselezione"
        Me.STselezione.Size = New System.Drawing.Size(585, 17)
        Me.STselezione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fmodifica1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1236, 541)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fmodifica1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Modifica1"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.GRdichiarante.ResumeLayout(False)
        Me.GRdichiarante.PerformLayout()
        Me.GRdichiarazione.ResumeLayout(False)
        Me.GRdichiarazione.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GRdichiarante As System.Windows.Forms.GroupBox
    Friend WithEvents Tqualita As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Tdatanascita As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tprovnascita As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tluogonascita As System.Windows.Forms.TextBox
    Friend WithEvents Rfemminile As System.Windows.Forms.RadioButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Rmaschile As System.Windows.Forms.RadioButton
    Friend WithEvents Tprovresidenza As System.Windows.Forms.TextBox
    Friend WithEvents Tnome As System.Windows.Forms.TextBox
    Friend WithEvents Tcivico As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tresidenza As System.Windows.Forms.TextBox
    Friend WithEvents Tcognome As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Tindirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Tcodicefiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GRdichiarazione As System.Windows.Forms.GroupBox
    Friend WithEvents Tdichiarazione As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Bdichiarante As System.Windows.Forms.ToolStripButton
    Friend WithEvents Bdichiarazione As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents STselezione As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Bapplica As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Tdatadichiarazione As System.Windows.Forms.DateTimePicker
End Class
