<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRendas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRendas))
        Me.calMês = New Pabo.Calendar.MonthCalendar()
        Me.dgvRendas = New System.Windows.Forms.DataGridView()
        Me.colDesignação = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnGravar = New System.Windows.Forms.Button()
        CType(Me.dgvRendas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'calMês
        '
        Me.calMês.ActiveMonth.Month = 1
        Me.calMês.ActiveMonth.Year = 2010
        Me.calMês.AllowDrop = True
        Me.calMês.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calMês.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calMês.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calMês.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calMês.Header.TextColor = System.Drawing.Color.White
        Me.calMês.ImageList = Nothing
        Me.calMês.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calMês.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calMês.Month.BackgroundImage = Nothing
        Me.calMês.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calMês.ShowFooter = False
        Me.calMês.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Location = New System.Drawing.Point(12, 12)
        Me.calMês.Name = "calMês"
        Me.calMês.Size = New System.Drawing.Size(200, 170)
        Me.calMês.TabIndex = 0
        '
        'dgvRendas
        '
        Me.dgvRendas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRendas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDesignação, Me.colValor})
        Me.dgvRendas.Location = New System.Drawing.Point(218, 12)
        Me.dgvRendas.Name = "dgvRendas"
        Me.dgvRendas.Size = New System.Drawing.Size(400, 228)
        Me.dgvRendas.TabIndex = 1
        Me.dgvRendas.AllowUserToAddRows = True
        Me.dgvRendas.AllowUserToDeleteRows = True
        '
        'colDesignação
        '
        Me.colDesignação.HeaderText = "Designação"
        Me.colDesignação.Name = "colDesignação"
        Me.colDesignação.MaxInputLength = 100
        Me.colDesignação.Width = 240
        '
        'colValor
        '
        Me.colValor.HeaderText = "Valor (€)"
        Me.colValor.Name = "colValor"
        Me.colValor.Width = 100
        '
        'btnGravar
        '
        Me.btnGravar.Location = New System.Drawing.Point(518, 246)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(100, 23)
        Me.btnGravar.TabIndex = 2
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'frmRendas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 281)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.dgvRendas)
        Me.Controls.Add(Me.calMês)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRendas"
        Me.Text = "Rendas"
        CType(Me.dgvRendas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents calMês As Pabo.Calendar.MonthCalendar
    Friend WithEvents dgvRendas As System.Windows.Forms.DataGridView
    Friend WithEvents colDesignação As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnGravar As System.Windows.Forms.Button
End Class
