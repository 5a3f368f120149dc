<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Farchivio1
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Farchivio1))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.Lselezione = New System.Windows.Forms.ToolStripLabel
        Me.Bapri = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Belimina = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.Bchiudi = New System.Windows.Forms.ToolStripButton
        Me.ListaArchivio1 = New System.Windows.Forms.ListView
        Me.Codice = New System.Windows.Forms.ColumnHeader
        Me.Dichiarante = New System.Windows.Forms.ColumnHeader
        Me.Dichiarazione = New System.Windows.Forms.ColumnHeader
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.Lselezione, Me.Bapri, Me.ToolStripSeparator1, Me.Belimina, Me.ToolStripSeparator9, Me.Bchiudi})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(788, 30)
        Me.ToolStrip2.TabIndex = 43
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(65, 27)
        Me.ToolStripLabel1.Text = "Codice File"
        '
        'Lselezione
        '
        Me.Lselezione.AutoSize = False
        Me.Lselezione.BackColor = System.Drawing.SystemColors.Info
        Me.Lselezione.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Lselezione.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lselezione.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.Lselezione.Name = "Lselezione"
        Me.Lselezione.Size = New System.Drawing.Size(120, 22)
        '
        'Bapri
        '
        Me.Bapri.Image = My.Resources.Resources.archivio1
        Me.Bapri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bapri.Name = "Bapri"
        Me.Bapri.Size = New System.Drawing.Size(49, 27)
        Me.Bapri.Text = "Apri"
        Me.Bapri.ToolTipText = "Apri"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 30)
        '
        'Belimina
        '
        Me.Belimina.Image = My.Resources.Resources.elimina1
        Me.Belimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Belimina.Name = "Belimina"
        Me.Belimina.Size = New System.Drawing.Size(66, 27)
        Me.Belimina.Text = "Elimina"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 30)
        '
        'Bchiudi
        '
        Me.Bchiudi.Image = My.Resources.Resources.chiudi1
        Me.Bchiudi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Bchiudi.Name = "Bchiudi"
        Me.Bchiudi.Size = New System.Drawing.Size(62, 27)
        Me.Bchiudi.Text = "Chiudi"
        '
        'ListaArchivio1
        '
        Me.ListaArchivio1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListaArchivio1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListaArchivio1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListaArchivio1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Codice, Me.Dichiarante, Me.Dichiarazione})
        Me.ListaArchivio1.FullRowSelect = True
        Me.ListaArchivio1.GridLines = True
        Me.ListaArchivio1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListaArchivio1.HideSelection = False
        Me.ListaArchivio1.Location = New System.Drawing.Point(12, 33)
        Me.ListaArchivio1.MultiSelect = False
        Me.ListaArchivio1.Name = "ListaArchivio1"
        Me.ListaArchivio1.Size = New System.Drawing.Size(764, 359)
        Me.ListaArchivio1.TabIndex = 42
        Me.ListaArchivio1.UseCompatibleStateImageBehavior = False
        Me.ListaArchivio1.View = System.Windows.Forms.View.Details
        '
        'Codice
        '
        Me.Codice.Text = "     Codice File"
        Me.Codice.Width = 100
        '
        'Dichiarante
        '
        Me.Dichiarante.Text = "             Dichiarante"
        Me.Dichiarante.Width = 150
        '
        'Dichiarazione
        '
        Me.Dichiarazione.Text = "                    Dichiarazione"
        Me.Dichiarazione.Width = 600
        '
        'Farchivio1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(788, 404)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ListaArchivio1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Farchivio1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Archivio1"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lselezione As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Bapri As System.Windows.Forms.ToolStripButton
    Friend WithEvents Belimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Bchiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListaArchivio1 As System.Windows.Forms.ListView
    Friend WithEvents Codice As System.Windows.Forms.ColumnHeader
    Friend WithEvents Dichiarante As System.Windows.Forms.ColumnHeader
    Friend WithEvents Dichiarazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
