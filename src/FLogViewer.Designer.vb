<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FLogViewer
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FLogViewer))
        Me.chkboxFormattedLog = New System.Windows.Forms.CheckBox
        Me.LinkLabelCRR2008Log = New System.Windows.Forms.LinkLabel
        Me.btnCRR2008Open = New System.Windows.Forms.Button
        Me.txtCRR2008Log = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'chkboxFormattedLog
        '
        Me.chkboxFormattedLog.AutoSize = True
        Me.chkboxFormattedLog.Location = New System.Drawing.Point(15, 38)
        Me.chkboxFormattedLog.Name = "chkboxFormattedLog"
        Me.chkboxFormattedLog.Size = New System.Drawing.Size(89, 17)
        Me.chkboxFormattedLog.TabIndex = 3
        Me.chkboxFormattedLog.Text = "Formatta i log"
        Me.ToolTip1.SetToolTip(Me.chkboxFormattedLog, "Con flag attivo: se il log è formattabile, lo apre nel browser; altrimenti, lo apr" & _
                "e nell'editor di sistema. Con flag non attivo: apre il log nell'editor di sis" & _
                "tema.")
        Me.chkboxFormattedLog.UseVisualStyleBackColor = True
        '
        'LinkLabelCRR2008Log
        '
        Me.LinkLabelCRR2008Log.AutoSize = True
        Me.LinkLabelCRR2008Log.Location = New System.Drawing.Point(12, 15)
        Me.LinkLabelCRR2008Log.Name = "LinkLabelCRR2008Log"
        Me.LinkLabelCRR2008Log.Size = New System.Drawing.Size(75, 13)
        Me.LinkLabelCRR2008Log.TabIndex = 0
        Me.LinkLabelCRR2008Log.TabStop = True
        Me.LinkLabelCRR2008Log.Text = "CRR2008 Log"
        Me.ToolTip1.SetToolTip(Me.LinkLabelCRR2008Log, "Click per aprire il file di log...")
        '
        'btnCRR2008Open
        '
        Me.btnCRR2008Open.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCRR2008Open.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCRR2008Open.Image = CType(resources.GetObject("btnCRR2008Open.Image"), System.Drawing.Image)
        Me.btnCRR2008Open.Location = New System.Drawing.Point(494, 12)
        Me.btnCRR2008Open.Name = "btnCRR2008Open"
        Me.btnCRR2008Open.Size = New System.Drawing.Size(26, 23)
        Me.btnCRR2008Open.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnCRR2008Open, "Scelta del file di log...")
        Me.btnCRR2008Open.UseVisualStyleBackColor = True
        '
        'txtCRR2008Log
        '
        Me.txtCRR2008Log.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCRR2008Log.Location = New System.Drawing.Point(98, 12)
        Me.txtCRR2008Log.Name = "txtCRR2008Log"
        Me.txtCRR2008Log.Size = New System.Drawing.Size(390, 20)
        Me.txtCRR2008Log.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCRR2008Log, "File di log (percorso completo...)")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FLogViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 61)
        Me.Controls.Add(Me.chkboxFormattedLog)
        Me.Controls.Add(Me.LinkLabelCRR2008Log)
        Me.Controls.Add(Me.btnCRR2008Open)
        Me.Controls.Add(Me.txtCRR2008Log)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FLogViewer"
        Me.Text = "CRR2008 - Log Viewer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkboxFormattedLog As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabelCRR2008Log As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCRR2008Open As System.Windows.Forms.Button
    Friend WithEvents txtCRR2008Log As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
