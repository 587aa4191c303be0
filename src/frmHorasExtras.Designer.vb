<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHorasExtras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHorasExtras))
        Me.tvwFuncionários = New System.Windows.Forms.TreeView
        Me.dgvHorasExtras = New System.Windows.Forms.DataGridView
        Me.colNúmeroFuncionário = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMês = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDia = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNúmeroHoras = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colValorHoraNormal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPercentagem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label4 = New System.Windows.Forms.Label
        Me.txbNúmeroHorasExtras = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txbPercentagem = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnCorrigir = New System.Windows.Forms.Button
        Me.calMês = New Pabo.Calendar.MonthCalendar
        Me.btnGravar = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txbValorHoraNormal = New System.Windows.Forms.TextBox
        Me.txbTotal = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.dgvHorasExtras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvwFuncionários
        '
        Me.tvwFuncionários.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvwFuncionários.Location = New System.Drawing.Point(12, 321)
        Me.tvwFuncionários.Name = "tvwFuncionários"
        Me.tvwFuncionários.Size = New System.Drawing.Size(216, 286)
        Me.tvwFuncionários.TabIndex = 2
        '
        'dgvHorasExtras
        '
        Me.dgvHorasExtras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvHorasExtras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHorasExtras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNúmeroFuncionário, Me.colAno, Me.colMês, Me.colDia, Me.colNúmeroHoras, Me.colValorHoraNormal, Me.colPercentagem, Me.colSubTotal})
        Me.dgvHorasExtras.Location = New System.Drawing.Point(234, 12)
        Me.dgvHorasExtras.MultiSelect = False
        Me.dgvHorasExtras.Name = "dgvHorasExtras"
        Me.dgvHorasExtras.RowHeadersVisible = False
        Me.dgvHorasExtras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHorasExtras.Size = New System.Drawing.Size(291, 569)
        Me.dgvHorasExtras.TabIndex = 0
        '
        'colNúmeroFuncionário
        '
        Me.colNúmeroFuncionário.HeaderText = "Nº Funcionário"
        Me.colNúmeroFuncionário.Name = "colNúmeroFuncionário"
        Me.colNúmeroFuncionário.ReadOnly = True
        Me.colNúmeroFuncionário.Visible = False
        '
        'colAno
        '
        Me.colAno.HeaderText = "Ano"
        Me.colAno.Name = "colAno"
        Me.colAno.ReadOnly = True
        Me.colAno.Visible = False
        '
        'colMês
        '
        Me.colMês.HeaderText = "Mês"
        Me.colMês.Name = "colMês"
        Me.colMês.ReadOnly = True
        Me.colMês.Visible = False
        '
        'colDia
        '
        Me.colDia.HeaderText = "Dia"
        Me.colDia.Name = "colDia"
        Me.colDia.ReadOnly = True
        Me.colDia.Width = 35
        '
        'colNúmeroHoras
        '
        Me.colNúmeroHoras.HeaderText = "Nº Horas"
        Me.colNúmeroHoras.Name = "colNúmeroHoras"
        Me.colNúmeroHoras.ReadOnly = True
        Me.colNúmeroHoras.Width = 40
        '
        'colValorHoraNormal
        '
        Me.colValorHoraNormal.HeaderText = "Valor Hora Normal"
        Me.colValorHoraNormal.Name = "colValorHoraNormal"
        Me.colValorHoraNormal.ReadOnly = True
        Me.colValorHoraNormal.Width = 60
        '
        'colPercentagem
        '
        Me.colPercentagem.HeaderText = "Perc."
        Me.colPercentagem.Name = "colPercentagem"
        Me.colPercentagem.ReadOnly = True
        Me.colPercentagem.Width = 60
        '
        'colSubTotal
        '
        Me.colSubTotal.HeaderText = "Sub-Total"
        Me.colSubTotal.Name = "colSubTotal"
        Me.colSubTotal.ReadOnly = True
        Me.colSubTotal.Width = 70
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Nº Horas:"
        '
        'txbNúmeroHorasExtras
        '
        Me.txbNúmeroHorasExtras.Location = New System.Drawing.Point(104, 195)
        Me.txbNúmeroHorasExtras.Name = "txbNúmeroHorasExtras"
        Me.txbNúmeroHorasExtras.Size = New System.Drawing.Size(40, 20)
        Me.txbNúmeroHorasExtras.TabIndex = 1
        Me.txbNúmeroHorasExtras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Percentagem:"
        '
        'txbPercentagem
        '
        Me.txbPercentagem.Location = New System.Drawing.Point(104, 247)
        Me.txbPercentagem.Name = "txbPercentagem"
        Me.txbPercentagem.Size = New System.Drawing.Size(40, 20)
        Me.txbPercentagem.TabIndex = 3
        Me.txbPercentagem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCorrigir)
        Me.GroupBox1.Controls.Add(Me.calMês)
        Me.GroupBox1.Controls.Add(Me.btnGravar)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txbPercentagem)
        Me.GroupBox1.Controls.Add(Me.txbValorHoraNormal)
        Me.GroupBox1.Controls.Add(Me.txbNúmeroHorasExtras)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 303)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Introdução de Horas Extras"
        '
        'btnCorrigir
        '
        Me.btnCorrigir.Location = New System.Drawing.Point(150, 219)
        Me.btnCorrigir.Name = "btnCorrigir"
        Me.btnCorrigir.Size = New System.Drawing.Size(56, 23)
        Me.btnCorrigir.TabIndex = 5
        Me.btnCorrigir.Text = "Corrigir"
        Me.btnCorrigir.UseVisualStyleBackColor = True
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
        Me.calMês.Location = New System.Drawing.Point(6, 19)
        Me.calMês.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calMês.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calMês.Month.BackgroundImage = Nothing
        Me.calMês.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Name = "calMês"
        Me.calMês.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calMês.ShowFooter = False
        Me.calMês.Size = New System.Drawing.Size(200, 170)
        Me.calMês.TabIndex = 0
        Me.calMês.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMês.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'btnGravar
        '
        Me.btnGravar.Location = New System.Drawing.Point(104, 273)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(102, 23)
        Me.btnGravar.TabIndex = 4
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Valor hora normal:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(150, 250)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "%"
        '
        'txbValorHoraNormal
        '
        Me.txbValorHoraNormal.Location = New System.Drawing.Point(104, 221)
        Me.txbValorHoraNormal.Name = "txbValorHoraNormal"
        Me.txbValorHoraNormal.Size = New System.Drawing.Size(40, 20)
        Me.txbValorHoraNormal.TabIndex = 2
        Me.txbValorHoraNormal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txbTotal
        '
        Me.txbTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txbTotal.Location = New System.Drawing.Point(425, 587)
        Me.txbTotal.Name = "txbTotal"
        Me.txbTotal.ReadOnly = True
        Me.txbTotal.Size = New System.Drawing.Size(100, 20)
        Me.txbTotal.TabIndex = 15
        Me.txbTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(385, 590)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Total:"
        '
        'frmHorasExtras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 615)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txbTotal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgvHorasExtras)
        Me.Controls.Add(Me.tvwFuncionários)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHorasExtras"
        Me.Text = "Editar Número de Horas Extras"
        CType(Me.dgvHorasExtras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tvwFuncionários As System.Windows.Forms.TreeView
    Friend WithEvents dgvHorasExtras As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txbNúmeroHorasExtras As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txbPercentagem As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents calMês As Pabo.Calendar.MonthCalendar
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents txbTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txbValorHoraNormal As System.Windows.Forms.TextBox
    Friend WithEvents btnCorrigir As System.Windows.Forms.Button
    Friend WithEvents colNúmeroFuncionário As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMês As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNúmeroHoras As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValorHoraNormal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPercentagem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
