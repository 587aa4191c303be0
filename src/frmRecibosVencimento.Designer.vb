<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecibosVencimento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecibosVencimento))
        Me.calMês = New Pabo.Calendar.MonthCalendar()
        Me.btnMêsCorrente = New System.Windows.Forms.Button()
        Me.btnSubsídioFérias = New System.Windows.Forms.Button()
        Me.btnSubsídioNatal = New System.Windows.Forms.Button()
        Me.dgvRecibos = New System.Windows.Forms.DataGridView()
        Me.colImprimir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colNúmeroFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNomeFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFunção = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNIF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNúmeroSegSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVencimentoBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHorasExtras = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSubRefeição = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFaltas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotalIlíquido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSujeitoDescontos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTaxaSegSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescontoSegSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTaxaIRS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescontoIRS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotalLíquido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnImprimir = New System.Windows.Forms.Button()
        CType(Me.dgvRecibos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'btnMêsCorrente
        '
        Me.btnMêsCorrente.Location = New System.Drawing.Point(12, 188)
        Me.btnMêsCorrente.Name = "btnMêsCorrente"
        Me.btnMêsCorrente.Size = New System.Drawing.Size(200, 23)
        Me.btnMêsCorrente.TabIndex = 1
        Me.btnMêsCorrente.Text = "Mês Corrente"
        Me.btnMêsCorrente.UseVisualStyleBackColor = True
        '
        'btnSubsídioFérias
        '
        Me.btnSubsídioFérias.Location = New System.Drawing.Point(12, 217)
        Me.btnSubsídioFérias.Name = "btnSubsídioFérias"
        Me.btnSubsídioFérias.Size = New System.Drawing.Size(200, 23)
        Me.btnSubsídioFérias.TabIndex = 2
        Me.btnSubsídioFérias.Text = "Subsídio de Férias"
        Me.btnSubsídioFérias.UseVisualStyleBackColor = True
        '
        'btnSubsídioNatal
        '
        Me.btnSubsídioNatal.Location = New System.Drawing.Point(12, 246)
        Me.btnSubsídioNatal.Name = "btnSubsídioNatal"
        Me.btnSubsídioNatal.Size = New System.Drawing.Size(200, 23)
        Me.btnSubsídioNatal.TabIndex = 3
        Me.btnSubsídioNatal.Text = "Subsídio de Natal"
        Me.btnSubsídioNatal.UseVisualStyleBackColor = True
        '
        'dgvRecibos
        '
        Me.dgvRecibos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRecibos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colImprimir, Me.colNúmeroFuncionário, Me.colNomeFuncionário, Me.colFunção, Me.colNIF, Me.colNúmeroSegSocial, Me.colVencimentoBase, Me.colHorasExtras, Me.colSubRefeição, Me.colFaltas, Me.colTotalIlíquido, Me.colSujeitoDescontos, Me.colTaxaSegSocial, Me.colDescontoSegSocial, Me.colTaxaIRS, Me.colDescontoIRS, Me.colTotalLíquido})
        Me.dgvRecibos.Location = New System.Drawing.Point(218, 12)
        Me.dgvRecibos.Name = "dgvRecibos"
        Me.dgvRecibos.Size = New System.Drawing.Size(760, 257)
        Me.dgvRecibos.TabIndex = 4
        Me.dgvRecibos.AllowUserToAddRows = False
        Me.dgvRecibos.AllowUserToDeleteRows = False
        '
        'colImprimir
        '
        Me.colImprimir.HeaderText = "Imprimir"
        Me.colImprimir.Name = "colImprimir"
        '
        'colNúmeroFuncionário
        '
        Me.colNúmeroFuncionário.HeaderText = "Número"
        Me.colNúmeroFuncionário.Name = "colNúmeroFuncionário"
        Me.colNúmeroFuncionário.ReadOnly = True
        '
        'colNomeFuncionário
        '
        Me.colNomeFuncionário.HeaderText = "Nome"
        Me.colNomeFuncionário.Name = "colNomeFuncionário"
        Me.colNomeFuncionário.ReadOnly = True
        '
        'colFunção
        '
        Me.colFunção.HeaderText = "Função"
        Me.colFunção.Name = "colFunção"
        Me.colFunção.ReadOnly = True
        '
        'colNIF
        '
        Me.colNIF.HeaderText = "NIF"
        Me.colNIF.Name = "colNIF"
        Me.colNIF.ReadOnly = True
        '
        'colNúmeroSegSocial
        '
        Me.colNúmeroSegSocial.HeaderText = "N.º Seg. Social"
        Me.colNúmeroSegSocial.Name = "colNúmeroSegSocial"
        Me.colNúmeroSegSocial.ReadOnly = True
        '
        'colVencimentoBase
        '
        Me.colVencimentoBase.HeaderText = "Vencimento Base"
        Me.colVencimentoBase.Name = "colVencimentoBase"
        Me.colVencimentoBase.ReadOnly = True
        Me.colVencimentoBase.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colVencimentoBase.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colHorasExtras
        '
        Me.colHorasExtras.HeaderText = "Horas Extras"
        Me.colHorasExtras.Name = "colHorasExtras"
        Me.colHorasExtras.ReadOnly = True
        Me.colHorasExtras.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colHorasExtras.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colSubRefeição
        '
        Me.colSubRefeição.HeaderText = "Sub. Refeição"
        Me.colSubRefeição.Name = "colSubRefeição"
        Me.colSubRefeição.ReadOnly = True
        Me.colSubRefeição.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colSubRefeição.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colFaltas
        '
        Me.colFaltas.HeaderText = "Faltas"
        Me.colFaltas.Name = "colFaltas"
        Me.colFaltas.ReadOnly = True
        Me.colFaltas.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colFaltas.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colTotalIlíquido
        '
        Me.colTotalIlíquido.HeaderText = "Total Ilíquido"
        Me.colTotalIlíquido.Name = "colTotalIlíquido"
        Me.colTotalIlíquido.ReadOnly = True
        Me.colTotalIlíquido.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colTotalIlíquido.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colSujeitoDescontos
        '
        Me.colSujeitoDescontos.HeaderText = "Sujeito Descontos"
        Me.colSujeitoDescontos.Name = "colSujeitoDescontos"
        Me.colSujeitoDescontos.ReadOnly = True
        Me.colSujeitoDescontos.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colSujeitoDescontos.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colTaxaSegSocial
        '
        Me.colTaxaSegSocial.HeaderText = "Taxa Seg. Social"
        Me.colTaxaSegSocial.Name = "colTaxaSegSocial"
        Me.colTaxaSegSocial.ReadOnly = True
        Me.colTaxaSegSocial.DefaultCellStyle.Format = "#,##0.0 %"
        Me.colTaxaSegSocial.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colDescontoSegSocial
        '
        Me.colDescontoSegSocial.HeaderText = "Seg. Social"
        Me.colDescontoSegSocial.Name = "colDescontoSegSocial"
        Me.colDescontoSegSocial.ReadOnly = True
        Me.colDescontoSegSocial.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colDescontoSegSocial.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colTaxaIRS
        '
        Me.colTaxaIRS.HeaderText = "Taxa IRS"
        Me.colTaxaIRS.Name = "colTaxaIRS"
        Me.colTaxaIRS.ReadOnly = True
        Me.colTaxaIRS.DefaultCellStyle.Format = "#,##0.0 %"
        Me.colTaxaIRS.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colDescontoIRS
        '
        Me.colDescontoIRS.HeaderText = "IRS"
        Me.colDescontoIRS.Name = "colDescontoIRS"
        Me.colDescontoIRS.ReadOnly = True
        Me.colDescontoIRS.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colDescontoIRS.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'colTotalLíquido
        '
        Me.colTotalLíquido.HeaderText = "Total Líquido"
        Me.colTotalLíquido.Name = "colTotalLíquido"
        Me.colTotalLíquido.ReadOnly = True
        Me.colTotalLíquido.DefaultCellStyle.Format = "#,##0.00 €"
        Me.colTotalLíquido.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(878, 275)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(100, 23)
        Me.btnImprimir.TabIndex = 5
        Me.btnImprimir.Text = "&Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'frmRecibosVencimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 310)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.dgvRecibos)
        Me.Controls.Add(Me.btnSubsídioNatal)
        Me.Controls.Add(Me.btnSubsídioFérias)
        Me.Controls.Add(Me.btnMêsCorrente)
        Me.Controls.Add(Me.calMês)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRecibosVencimento"
        Me.Text = "Recibos de Vencimento"
        CType(Me.dgvRecibos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents calMês As Pabo.Calendar.MonthCalendar
    Friend WithEvents btnMêsCorrente As System.Windows.Forms.Button
    Friend WithEvents btnSubsídioFérias As System.Windows.Forms.Button
    Friend WithEvents btnSubsídioNatal As System.Windows.Forms.Button
    Friend WithEvents dgvRecibos As System.Windows.Forms.DataGridView
    Friend WithEvents colImprimir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colNúmeroFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNomeFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFunção As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNIF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNúmeroSegSocial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVencimentoBase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colHorasExtras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSubRefeição As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colFaltas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotalIlíquido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSujeitoDescontos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTaxaSegSocial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescontoSegSocial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTaxaIRS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescontoIRS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotalLíquido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
End Class
