<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Favvio1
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Favvio1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolModifica1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.Bmodifica = New System.Windows.Forms.ToolStripButton
        Me.Bfont = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.Bimporta = New System.Windows.Forms.ToolStripButton
        Me.Bautali = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.Bzoom = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.BcreaPDF = New System.Windows.Forms.ToolStripButton
        Me.BcreaRTF = New System.Windows.Forms.ToolStripButton
        Me.Bstampa = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.Bchiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolFile1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnuovo = New System.Windows.Forms.ToolStripButton
        Me.Mapri = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolInfo1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.Bhelp = New System.Windows.Forms.ToolStripButton
        Me.Binfo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Besci = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.STselezione = New System.Windows.Forms.ToolStripStatusLabel
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ToolModifica1.SuspendLayout()
        Me.ToolFile1.SuspendLayout()
        Me.ToolInfo1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(177, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(494, 684)
        Me.Panel1.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.facsimile1
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(454, 684)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.ToolModifica1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ToolFile1)
        Me.Panel2.Controls.Add(Me.ToolInfo1)
        Me.Panel2.Location = New System.Drawing.Point(-1, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(172, 725)
        Me.Panel2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 394)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 33)
        Me.Label2.TabIndex = 43
        '
        'ToolModifica1
        '
        Me.ToolModifica1.AutoSize = False
        Me.ToolModifica1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolModifica1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolModifica1.Enabled = False
        Me.ToolModifica1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolModifica1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator5, Me.Bmodifica, Me.Bfont, Me.ToolStripSeparator7, Me.ToolStripLabel2, Me.Bimporta, Me.Bautali, Me.ToolStripSeparator8, Me.Bzoom, Me.ToolStripSeparator10, Me.BcreaPDF, Me.BcreaRTF, Me.Bstampa, Me.ToolStripSeparator13, Me.Bchiudi, Me.ToolStripSeparator6})
        Me.ToolModifica1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolModifica1.Location = New System.Drawing.Point(0, 80)
        Me.ToolModifica1.Name = "ToolModifica1"
        Me.ToolModifica1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolModifica1.Size = New System.Drawing.Size(157, 324)
        Me.ToolModifica1.TabIndex = 42
        Me.ToolModifica1.Text = "ToolStrip3"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(10, 15, 0, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(145, 6)
        '
        'Bmodifica
        '
        Me.Bmodifica.Image = My.Resources.Resources.modifica1
        Me.Bmodifica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bmodifica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bmodifica.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Bmodifica.Name = "Bmodifica"
        Me.Bmodifica.Size = New System.Drawing.Size(145, 20)
        Me.Bmodifica.Text = "Modifica"
        Me.Bmodifica.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Bfont
        '
        Me.Bfont.Image = My.Resources.Resources.font1
        Me.Bfont.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bfont.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bfont.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Bfont.Name = "Bfont"
        Me.Bfont.Size = New System.Drawing.Size(145, 20)
        Me.Bfont.Text = "Imposta Font"
        Me.Bfont.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Image = My.Resources.Resources.importa2
        Me.ToolStripLabel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel2.Margin = New System.Windows.Forms.Padding(12, 1, 0, 2)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(143, 16)
        Me.ToolStripLabel2.Text = "Importa"
        Me.ToolStripLabel2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Bimporta
        '
        Me.Bimporta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bimporta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bimporta.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Bimporta.Name = "Bimporta"
        Me.Bimporta.Size = New System.Drawing.Size(145, 19)
        Me.Bimporta.Text = "dall'archivio - "
        Me.Bimporta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bimporta.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Bautali
        '
        Me.Bautali.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bautali.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bautali.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Bautali.Name = "Bautali"
        Me.Bautali.Size = New System.Drawing.Size(145, 19)
        Me.Bautali.Text = "da AuTali - "
        Me.Bautali.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Bautali.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(145, 6)
        '
        'Bzoom
        '
        Me.Bzoom.Image = My.Resources.Resources.ingrandisci1
        Me.Bzoom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bzoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bzoom.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Bzoom.Name = "Bzoom"
        Me.Bzoom.Size = New System.Drawing.Size(145, 20)
        Me.Bzoom.Text = "Ingrandisci"
        Me.Bzoom.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(145, 6)
        '
        'BcreaPDF
        '
        Me.BcreaPDF.Image = My.Resources.Resources.esportapdf1
        Me.BcreaPDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BcreaPDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BcreaPDF.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.BcreaPDF.Name = "BcreaPDF"
        Me.BcreaPDF.Size = New System.Drawing.Size(145, 20)
        Me.BcreaPDF.Text = "Esporta File PDF"
        Me.BcreaPDF.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'BcreaRTF
        '
        Me.BcreaRTF.Image = My.Resources.Resources.esporta1
        Me.BcreaRTF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BcreaRTF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BcreaRTF.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.BcreaRTF.Name = "BcreaRTF"
        Me.BcreaRTF.Size = New System.Drawing.Size(145, 20)
        Me.BcreaRTF.Text = "Esporta File RTF"
        Me.BcreaRTF.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Bstampa
        '
        Me.Bstampa.Image = My.Resources.Resources.stampa1
        Me.Bstampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bstampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bstampa.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Bstampa.Name = "Bstampa"
        Me.Bstampa.Size = New System.Drawing.Size(145, 20)
        Me.Bstampa.Text = "Stampa"
        Me.Bstampa.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(145, 6)
        '
        'Bchiudi
        '
        Me.Bchiudi.Image = My.Resources.Resources.chiudi1
        Me.Bchiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bchiudi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bchiudi.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Bchiudi.Name = "Bchiudi"
        Me.Bchiudi.Size = New System.Drawing.Size(145, 20)
        Me.Bchiudi.Text = "Chiudi"
        Me.Bchiudi.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(145, 6)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(169, 33)
        Me.Label1.TabIndex = 41
        '
        'ToolFile1
        '
        Me.ToolFile1.AutoSize = False
        Me.ToolFile1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolFile1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolFile1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolFile1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.Mnuovo, Me.Mapri, Me.ToolStripSeparator3})
        Me.ToolFile1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolFile1.Location = New System.Drawing.Point(0, 0)
        Me.ToolFile1.Name = "ToolFile1"
        Me.ToolFile1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolFile1.Size = New System.Drawing.Size(157, 115)
        Me.ToolFile1.TabIndex = 39
        Me.ToolFile1.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(10, 15, 0, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'Mnuovo
        '
        Me.Mnuovo.Image = My.Resources.Resources.nuovo1
        Me.Mnuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Mnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Mnuovo.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Mnuovo.Name = "Mnuovo"
        Me.Mnuovo.Size = New System.Drawing.Size(145, 20)
        Me.Mnuovo.Text = "Nuovo"
        Me.Mnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Mapri
        '
        Me.Mapri.Image = My.Resources.Resources.archivio1
        Me.Mapri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Mapri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Mapri.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Mapri.Name = "Mapri"
        Me.Mapri.Size = New System.Drawing.Size(145, 20)
        Me.Mapri.Text = "Apri"
        Me.Mapri.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(145, 6)
        '
        'ToolInfo1
        '
        Me.ToolInfo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolInfo1.AutoSize = False
        Me.ToolInfo1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolInfo1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolInfo1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolInfo1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator11, Me.Bhelp, Me.Binfo, Me.ToolStripSeparator4, Me.ToolStripSeparator2, Me.Besci, Me.ToolStripSeparator9})
        Me.ToolInfo1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolInfo1.Location = New System.Drawing.Point(0, 467)
        Me.ToolInfo1.Name = "ToolInfo1"
        Me.ToolInfo1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolInfo1.Size = New System.Drawing.Size(157, 258)
        Me.ToolInfo1.TabIndex = 40
        Me.ToolInfo1.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(155, 25)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(145, 6)
        '
        'Bhelp
        '
        Me.Bhelp.Image = My.Resources.Resources.help1
        Me.Bhelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bhelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bhelp.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Bhelp.Name = "Bhelp"
        Me.Bhelp.Size = New System.Drawing.Size(145, 20)
        Me.Bhelp.Text = "Help"
        Me.Bhelp.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Binfo
        '
        Me.Binfo.Image = My.Resources.Resources.info1
        Me.Binfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Binfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Binfo.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Binfo.Name = "Binfo"
        Me.Binfo.Size = New System.Drawing.Size(145, 20)
        Me.Binfo.Text = "Info"
        Me.Binfo.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(145, 6)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(10, 0, 0, 100)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        '
        'Besci
        '
        Me.Besci.Image = My.Resources.Resources.esci1
        Me.Besci.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Besci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Besci.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.Besci.Name = "Besci"
        Me.Besci.Size = New System.Drawing.Size(145, 20)
        Me.Besci.Text = "Esci"
        Me.Besci.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(145, 6)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.STselezione})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 703)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(683, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 48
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
        Me.STselezione.Size = New System.Drawing.Size(1500, 17)
        Me.STselezione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "AuTali.Net - Salva File RTF - Tacquino elettronico per le autocertificazioni - by" & _
            " Dortevex Ixmetro"
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowApply = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Favvio1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 725)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Favvio1"
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ToolModifica1.ResumeLayout(False)
        Me.ToolModifica1.PerformLayout()
        Me.ToolFile1.ResumeLayout(False)
        Me.ToolFile1.PerformLayout()
        Me.ToolInfo1.ResumeLayout(False)
        Me.ToolInfo1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolInfo1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Bhelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents Binfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolFile1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Mnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents Mapri As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Besci As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents STselezione As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolModifica1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Bmodifica As System.Windows.Forms.ToolStripButton
    Friend WithEvents Bimporta As System.Windows.Forms.ToolStripButton
    Friend WithEvents Bzoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents Bchiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Bstampa As System.Windows.Forms.ToolStripButton
    Friend WithEvents BcreaRTF As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Bfont As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Bautali As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BcreaPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
End Class
