<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.griglia = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVersion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDimension = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prgBar = New System.Windows.Forms.ProgressBar()
        Me.bgWorker = New System.ComponentModel.BackgroundWorker()
        Me.tblMain = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdButton = New System.Windows.Forms.Button()
        CType(Me.griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'griglia
        '
        Me.griglia.AllowUserToAddRows = False
        Me.griglia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colVersion, Me.colData, Me.colDimension})
        Me.griglia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.griglia.Location = New System.Drawing.Point(3, 3)
        Me.griglia.Name = "griglia"
        Me.griglia.Size = New System.Drawing.Size(492, 384)
        Me.griglia.TabIndex = 0
        '
        'colName
        '
        Me.colName.HeaderText = "Nome"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 60
        '
        'colVersion
        '
        Me.colVersion.HeaderText = "Versione"
        Me.colVersion.Name = "colVersion"
        Me.colVersion.ReadOnly = True
        Me.colVersion.Width = 73
        '
        'colData
        '
        Me.colData.HeaderText = "Data"
        Me.colData.Name = "colData"
        Me.colData.ReadOnly = True
        Me.colData.Width = 55
        '
        'colDimension
        '
        Me.colDimension.HeaderText = "Dimensione"
        Me.colDimension.Name = "colDimension"
        Me.colDimension.ReadOnly = True
        Me.colDimension.Width = 87
        '
        'prgBar
        '
        Me.prgBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.prgBar.Location = New System.Drawing.Point(3, 393)
        Me.prgBar.Name = "prgBar"
        Me.prgBar.Size = New System.Drawing.Size(492, 23)
        Me.prgBar.TabIndex = 1
        '
        'bgWorker
        '
        Me.bgWorker.WorkerReportsProgress = True
        '
        'tblMain
        '
        Me.tblMain.ColumnCount = 1
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.Controls.Add(Me.griglia, 0, 0)
        Me.tblMain.Controls.Add(Me.prgBar, 0, 1)
        Me.tblMain.Controls.Add(Me.cmdButton, 0, 2)
        Me.tblMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMain.Location = New System.Drawing.Point(0, 0)
        Me.tblMain.Name = "tblMain"
        Me.tblMain.RowCount = 3
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tblMain.Size = New System.Drawing.Size(498, 448)
        Me.tblMain.TabIndex = 2
        '
        'cmdButton
        '
        Me.cmdButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdButton.Location = New System.Drawing.Point(3, 422)
        Me.cmdButton.Name = "cmdButton"
        Me.cmdButton.Size = New System.Drawing.Size(492, 23)
        Me.cmdButton.TabIndex = 2
        Me.cmdButton.Text = "Salva"
        Me.cmdButton.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 448)
        Me.Controls.Add(Me.tblMain)
        Me.Name = "Form1"
        Me.Text = "Versioni cartella sistema"
        CType(Me.griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents griglia As System.Windows.Forms.DataGridView
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVersion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDimension As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents tblMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdButton As System.Windows.Forms.Button

End Class
