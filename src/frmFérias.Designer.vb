<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFérias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFérias))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.txbTotalDiasFérias = New System.Windows.Forms.TextBox
        Me.btnGravar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudAno = New System.Windows.Forms.NumericUpDown
        Me.lblDezembro = New System.Windows.Forms.Label
        Me.lblAgosto = New System.Windows.Forms.Label
        Me.lblAbril = New System.Windows.Forms.Label
        Me.lblNovembro = New System.Windows.Forms.Label
        Me.lblJulho = New System.Windows.Forms.Label
        Me.lblMarço = New System.Windows.Forms.Label
        Me.lblOutubro = New System.Windows.Forms.Label
        Me.lblJunho = New System.Windows.Forms.Label
        Me.lblFevereiro = New System.Windows.Forms.Label
        Me.lblSetembro = New System.Windows.Forms.Label
        Me.lblMaio = New System.Windows.Forms.Label
        Me.lblJaneiro = New System.Windows.Forms.Label
        Me.tvwFuncionários = New System.Windows.Forms.TreeView
        Me.calDezembro = New Pabo.Calendar.MonthCalendar
        Me.calNovembro = New Pabo.Calendar.MonthCalendar
        Me.calOutubro = New Pabo.Calendar.MonthCalendar
        Me.calSetembro = New Pabo.Calendar.MonthCalendar
        Me.calAgosto = New Pabo.Calendar.MonthCalendar
        Me.calJulho = New Pabo.Calendar.MonthCalendar
        Me.calJunho = New Pabo.Calendar.MonthCalendar
        Me.calMaio = New Pabo.Calendar.MonthCalendar
        Me.calAbril = New Pabo.Calendar.MonthCalendar
        Me.calMarço = New Pabo.Calendar.MonthCalendar
        Me.calFevereiro = New Pabo.Calendar.MonthCalendar
        Me.calJaneiro = New Pabo.Calendar.MonthCalendar
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.MonthCalendar13 = New Pabo.Calendar.MonthCalendar
        Me.txbLog = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nudAno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1069, 565)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txbTotalDiasFérias)
        Me.TabPage1.Controls.Add(Me.btnGravar)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.nudAno)
        Me.TabPage1.Controls.Add(Me.lblDezembro)
        Me.TabPage1.Controls.Add(Me.lblAgosto)
        Me.TabPage1.Controls.Add(Me.lblAbril)
        Me.TabPage1.Controls.Add(Me.lblNovembro)
        Me.TabPage1.Controls.Add(Me.lblJulho)
        Me.TabPage1.Controls.Add(Me.lblMarço)
        Me.TabPage1.Controls.Add(Me.lblOutubro)
        Me.TabPage1.Controls.Add(Me.lblJunho)
        Me.TabPage1.Controls.Add(Me.lblFevereiro)
        Me.TabPage1.Controls.Add(Me.lblSetembro)
        Me.TabPage1.Controls.Add(Me.lblMaio)
        Me.TabPage1.Controls.Add(Me.lblJaneiro)
        Me.TabPage1.Controls.Add(Me.tvwFuncionários)
        Me.TabPage1.Controls.Add(Me.calDezembro)
        Me.TabPage1.Controls.Add(Me.calNovembro)
        Me.TabPage1.Controls.Add(Me.calOutubro)
        Me.TabPage1.Controls.Add(Me.calSetembro)
        Me.TabPage1.Controls.Add(Me.calAgosto)
        Me.TabPage1.Controls.Add(Me.calJulho)
        Me.TabPage1.Controls.Add(Me.calJunho)
        Me.TabPage1.Controls.Add(Me.calMaio)
        Me.TabPage1.Controls.Add(Me.calAbril)
        Me.TabPage1.Controls.Add(Me.calMarço)
        Me.TabPage1.Controls.Add(Me.calFevereiro)
        Me.TabPage1.Controls.Add(Me.calJaneiro)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1061, 539)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Número Total de Dias de Férias:"
        '
        'txbTotalDiasFérias
        '
        Me.txbTotalDiasFérias.Location = New System.Drawing.Point(184, 37)
        Me.txbTotalDiasFérias.Name = "txbTotalDiasFérias"
        Me.txbTotalDiasFérias.Size = New System.Drawing.Size(47, 20)
        Me.txbTotalDiasFérias.TabIndex = 11
        '
        'btnGravar
        '
        Me.btnGravar.Location = New System.Drawing.Point(9, 63)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(222, 23)
        Me.btnGravar.TabIndex = 10
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(132, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Ano:"
        '
        'nudAno
        '
        Me.nudAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudAno.Location = New System.Drawing.Point(167, 11)
        Me.nudAno.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.nudAno.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudAno.Name = "nudAno"
        Me.nudAno.Size = New System.Drawing.Size(64, 20)
        Me.nudAno.TabIndex = 8
        Me.nudAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudAno.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'lblDezembro
        '
        Me.lblDezembro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDezembro.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDezembro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDezembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDezembro.ForeColor = System.Drawing.Color.White
        Me.lblDezembro.Location = New System.Drawing.Point(855, 358)
        Me.lblDezembro.Name = "lblDezembro"
        Me.lblDezembro.Size = New System.Drawing.Size(200, 28)
        Me.lblDezembro.TabIndex = 6
        Me.lblDezembro.Text = "Dezembro"
        Me.lblDezembro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAgosto
        '
        Me.lblAgosto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAgosto.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblAgosto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAgosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgosto.ForeColor = System.Drawing.Color.White
        Me.lblAgosto.Location = New System.Drawing.Point(855, 182)
        Me.lblAgosto.Name = "lblAgosto"
        Me.lblAgosto.Size = New System.Drawing.Size(200, 28)
        Me.lblAgosto.TabIndex = 6
        Me.lblAgosto.Text = "Agosto"
        Me.lblAgosto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAbril
        '
        Me.lblAbril.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbril.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblAbril.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAbril.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbril.ForeColor = System.Drawing.Color.White
        Me.lblAbril.Location = New System.Drawing.Point(855, 6)
        Me.lblAbril.Name = "lblAbril"
        Me.lblAbril.Size = New System.Drawing.Size(200, 28)
        Me.lblAbril.TabIndex = 6
        Me.lblAbril.Text = "Abril"
        Me.lblAbril.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNovembro
        '
        Me.lblNovembro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNovembro.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNovembro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNovembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNovembro.ForeColor = System.Drawing.Color.White
        Me.lblNovembro.Location = New System.Drawing.Point(649, 358)
        Me.lblNovembro.Name = "lblNovembro"
        Me.lblNovembro.Size = New System.Drawing.Size(200, 28)
        Me.lblNovembro.TabIndex = 6
        Me.lblNovembro.Text = "Novembro"
        Me.lblNovembro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJulho
        '
        Me.lblJulho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJulho.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblJulho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJulho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJulho.ForeColor = System.Drawing.Color.White
        Me.lblJulho.Location = New System.Drawing.Point(649, 182)
        Me.lblJulho.Name = "lblJulho"
        Me.lblJulho.Size = New System.Drawing.Size(200, 28)
        Me.lblJulho.TabIndex = 6
        Me.lblJulho.Text = "Julho"
        Me.lblJulho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMarço
        '
        Me.lblMarço.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMarço.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMarço.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMarço.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMarço.ForeColor = System.Drawing.Color.White
        Me.lblMarço.Location = New System.Drawing.Point(649, 6)
        Me.lblMarço.Name = "lblMarço"
        Me.lblMarço.Size = New System.Drawing.Size(200, 28)
        Me.lblMarço.TabIndex = 6
        Me.lblMarço.Text = "Março"
        Me.lblMarço.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOutubro
        '
        Me.lblOutubro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOutubro.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblOutubro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutubro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutubro.ForeColor = System.Drawing.Color.White
        Me.lblOutubro.Location = New System.Drawing.Point(443, 358)
        Me.lblOutubro.Name = "lblOutubro"
        Me.lblOutubro.Size = New System.Drawing.Size(200, 28)
        Me.lblOutubro.TabIndex = 6
        Me.lblOutubro.Text = "Outubro"
        Me.lblOutubro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJunho
        '
        Me.lblJunho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJunho.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblJunho.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJunho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJunho.ForeColor = System.Drawing.Color.White
        Me.lblJunho.Location = New System.Drawing.Point(443, 182)
        Me.lblJunho.Name = "lblJunho"
        Me.lblJunho.Size = New System.Drawing.Size(200, 28)
        Me.lblJunho.TabIndex = 6
        Me.lblJunho.Text = "Junho"
        Me.lblJunho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFevereiro
        '
        Me.lblFevereiro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFevereiro.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFevereiro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFevereiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFevereiro.ForeColor = System.Drawing.Color.White
        Me.lblFevereiro.Location = New System.Drawing.Point(443, 6)
        Me.lblFevereiro.Name = "lblFevereiro"
        Me.lblFevereiro.Size = New System.Drawing.Size(200, 28)
        Me.lblFevereiro.TabIndex = 6
        Me.lblFevereiro.Text = "Fevereiro"
        Me.lblFevereiro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSetembro
        '
        Me.lblSetembro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSetembro.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSetembro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSetembro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetembro.ForeColor = System.Drawing.Color.White
        Me.lblSetembro.Location = New System.Drawing.Point(237, 358)
        Me.lblSetembro.Name = "lblSetembro"
        Me.lblSetembro.Size = New System.Drawing.Size(200, 28)
        Me.lblSetembro.TabIndex = 6
        Me.lblSetembro.Text = "Setembro"
        Me.lblSetembro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMaio
        '
        Me.lblMaio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaio.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblMaio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaio.ForeColor = System.Drawing.Color.White
        Me.lblMaio.Location = New System.Drawing.Point(237, 182)
        Me.lblMaio.Name = "lblMaio"
        Me.lblMaio.Size = New System.Drawing.Size(200, 28)
        Me.lblMaio.TabIndex = 6
        Me.lblMaio.Text = "Maio"
        Me.lblMaio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJaneiro
        '
        Me.lblJaneiro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblJaneiro.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblJaneiro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJaneiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJaneiro.ForeColor = System.Drawing.Color.White
        Me.lblJaneiro.Location = New System.Drawing.Point(237, 6)
        Me.lblJaneiro.Name = "lblJaneiro"
        Me.lblJaneiro.Size = New System.Drawing.Size(200, 28)
        Me.lblJaneiro.TabIndex = 6
        Me.lblJaneiro.Text = "Janeiro"
        Me.lblJaneiro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tvwFuncionários
        '
        Me.tvwFuncionários.Location = New System.Drawing.Point(6, 92)
        Me.tvwFuncionários.Name = "tvwFuncionários"
        Me.tvwFuncionários.Size = New System.Drawing.Size(225, 436)
        Me.tvwFuncionários.TabIndex = 5
        '
        'calDezembro
        '
        Me.calDezembro.ActiveMonth.Month = 1
        Me.calDezembro.ActiveMonth.Year = 2010
        Me.calDezembro.AllowDrop = True
        Me.calDezembro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calDezembro.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calDezembro.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calDezembro.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calDezembro.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calDezembro.Header.TextColor = System.Drawing.Color.White
        Me.calDezembro.ImageList = Nothing
        Me.calDezembro.Location = New System.Drawing.Point(855, 389)
        Me.calDezembro.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calDezembro.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calDezembro.Month.BackgroundImage = Nothing
        Me.calDezembro.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calDezembro.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calDezembro.Name = "calDezembro"
        Me.calDezembro.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calDezembro.ShowFooter = False
        Me.calDezembro.ShowHeader = False
        Me.calDezembro.Size = New System.Drawing.Size(200, 139)
        Me.calDezembro.TabIndex = 3
        Me.calDezembro.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calDezembro.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calNovembro
        '
        Me.calNovembro.ActiveMonth.Month = 1
        Me.calNovembro.ActiveMonth.Year = 2010
        Me.calNovembro.AllowDrop = True
        Me.calNovembro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calNovembro.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calNovembro.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calNovembro.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calNovembro.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calNovembro.Header.TextColor = System.Drawing.Color.White
        Me.calNovembro.ImageList = Nothing
        Me.calNovembro.Location = New System.Drawing.Point(649, 389)
        Me.calNovembro.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calNovembro.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calNovembro.Month.BackgroundImage = Nothing
        Me.calNovembro.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calNovembro.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calNovembro.Name = "calNovembro"
        Me.calNovembro.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calNovembro.ShowFooter = False
        Me.calNovembro.ShowHeader = False
        Me.calNovembro.Size = New System.Drawing.Size(200, 139)
        Me.calNovembro.TabIndex = 3
        Me.calNovembro.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calNovembro.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calOutubro
        '
        Me.calOutubro.ActiveMonth.Month = 1
        Me.calOutubro.ActiveMonth.Year = 2010
        Me.calOutubro.AllowDrop = True
        Me.calOutubro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calOutubro.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calOutubro.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calOutubro.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calOutubro.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calOutubro.Header.TextColor = System.Drawing.Color.White
        Me.calOutubro.ImageList = Nothing
        Me.calOutubro.Location = New System.Drawing.Point(443, 389)
        Me.calOutubro.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calOutubro.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calOutubro.Month.BackgroundImage = Nothing
        Me.calOutubro.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calOutubro.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calOutubro.Name = "calOutubro"
        Me.calOutubro.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calOutubro.ShowFooter = False
        Me.calOutubro.ShowHeader = False
        Me.calOutubro.Size = New System.Drawing.Size(200, 139)
        Me.calOutubro.TabIndex = 3
        Me.calOutubro.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calOutubro.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calSetembro
        '
        Me.calSetembro.ActiveMonth.Month = 1
        Me.calSetembro.ActiveMonth.Year = 2010
        Me.calSetembro.AllowDrop = True
        Me.calSetembro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calSetembro.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calSetembro.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calSetembro.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calSetembro.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calSetembro.Header.TextColor = System.Drawing.Color.White
        Me.calSetembro.ImageList = Nothing
        Me.calSetembro.Location = New System.Drawing.Point(237, 389)
        Me.calSetembro.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calSetembro.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calSetembro.Month.BackgroundImage = Nothing
        Me.calSetembro.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calSetembro.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calSetembro.Name = "calSetembro"
        Me.calSetembro.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calSetembro.ShowFooter = False
        Me.calSetembro.ShowHeader = False
        Me.calSetembro.Size = New System.Drawing.Size(200, 139)
        Me.calSetembro.TabIndex = 3
        Me.calSetembro.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calSetembro.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calAgosto
        '
        Me.calAgosto.ActiveMonth.Month = 1
        Me.calAgosto.ActiveMonth.Year = 2010
        Me.calAgosto.AllowDrop = True
        Me.calAgosto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calAgosto.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calAgosto.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calAgosto.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calAgosto.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calAgosto.Header.TextColor = System.Drawing.Color.White
        Me.calAgosto.ImageList = Nothing
        Me.calAgosto.Location = New System.Drawing.Point(855, 213)
        Me.calAgosto.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calAgosto.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calAgosto.Month.BackgroundImage = Nothing
        Me.calAgosto.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calAgosto.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calAgosto.Name = "calAgosto"
        Me.calAgosto.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calAgosto.ShowFooter = False
        Me.calAgosto.ShowHeader = False
        Me.calAgosto.Size = New System.Drawing.Size(200, 139)
        Me.calAgosto.TabIndex = 3
        Me.calAgosto.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calAgosto.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calJulho
        '
        Me.calJulho.ActiveMonth.Month = 1
        Me.calJulho.ActiveMonth.Year = 2010
        Me.calJulho.AllowDrop = True
        Me.calJulho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calJulho.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calJulho.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calJulho.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calJulho.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calJulho.Header.TextColor = System.Drawing.Color.White
        Me.calJulho.ImageList = Nothing
        Me.calJulho.Location = New System.Drawing.Point(649, 213)
        Me.calJulho.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calJulho.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calJulho.Month.BackgroundImage = Nothing
        Me.calJulho.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJulho.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJulho.Name = "calJulho"
        Me.calJulho.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calJulho.ShowFooter = False
        Me.calJulho.ShowHeader = False
        Me.calJulho.Size = New System.Drawing.Size(200, 139)
        Me.calJulho.TabIndex = 3
        Me.calJulho.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJulho.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calJunho
        '
        Me.calJunho.ActiveMonth.Month = 1
        Me.calJunho.ActiveMonth.Year = 2010
        Me.calJunho.AllowDrop = True
        Me.calJunho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calJunho.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calJunho.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calJunho.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calJunho.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calJunho.Header.TextColor = System.Drawing.Color.White
        Me.calJunho.ImageList = Nothing
        Me.calJunho.Location = New System.Drawing.Point(443, 213)
        Me.calJunho.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calJunho.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calJunho.Month.BackgroundImage = Nothing
        Me.calJunho.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJunho.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJunho.Name = "calJunho"
        Me.calJunho.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calJunho.ShowFooter = False
        Me.calJunho.ShowHeader = False
        Me.calJunho.Size = New System.Drawing.Size(200, 139)
        Me.calJunho.TabIndex = 3
        Me.calJunho.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJunho.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calMaio
        '
        Me.calMaio.ActiveMonth.Month = 1
        Me.calMaio.ActiveMonth.Year = 2010
        Me.calMaio.AllowDrop = True
        Me.calMaio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calMaio.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calMaio.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calMaio.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calMaio.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calMaio.Header.TextColor = System.Drawing.Color.White
        Me.calMaio.ImageList = Nothing
        Me.calMaio.Location = New System.Drawing.Point(237, 213)
        Me.calMaio.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calMaio.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calMaio.Month.BackgroundImage = Nothing
        Me.calMaio.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMaio.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMaio.Name = "calMaio"
        Me.calMaio.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calMaio.ShowFooter = False
        Me.calMaio.ShowHeader = False
        Me.calMaio.Size = New System.Drawing.Size(200, 139)
        Me.calMaio.TabIndex = 3
        Me.calMaio.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMaio.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calAbril
        '
        Me.calAbril.ActiveMonth.Month = 1
        Me.calAbril.ActiveMonth.Year = 2010
        Me.calAbril.AllowDrop = True
        Me.calAbril.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calAbril.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calAbril.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calAbril.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calAbril.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calAbril.Header.TextColor = System.Drawing.Color.White
        Me.calAbril.ImageList = Nothing
        Me.calAbril.Location = New System.Drawing.Point(855, 37)
        Me.calAbril.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calAbril.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calAbril.Month.BackgroundImage = Nothing
        Me.calAbril.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calAbril.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calAbril.Name = "calAbril"
        Me.calAbril.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calAbril.ShowFooter = False
        Me.calAbril.ShowHeader = False
        Me.calAbril.Size = New System.Drawing.Size(200, 139)
        Me.calAbril.TabIndex = 3
        Me.calAbril.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calAbril.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calMarço
        '
        Me.calMarço.ActiveMonth.Month = 1
        Me.calMarço.ActiveMonth.Year = 2010
        Me.calMarço.AllowDrop = True
        Me.calMarço.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calMarço.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calMarço.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calMarço.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calMarço.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calMarço.Header.TextColor = System.Drawing.Color.White
        Me.calMarço.ImageList = Nothing
        Me.calMarço.Location = New System.Drawing.Point(649, 37)
        Me.calMarço.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calMarço.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calMarço.Month.BackgroundImage = Nothing
        Me.calMarço.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMarço.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMarço.Name = "calMarço"
        Me.calMarço.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calMarço.ShowFooter = False
        Me.calMarço.ShowHeader = False
        Me.calMarço.Size = New System.Drawing.Size(200, 139)
        Me.calMarço.TabIndex = 3
        Me.calMarço.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calMarço.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calFevereiro
        '
        Me.calFevereiro.ActiveMonth.Month = 1
        Me.calFevereiro.ActiveMonth.Year = 2010
        Me.calFevereiro.AllowDrop = True
        Me.calFevereiro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calFevereiro.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calFevereiro.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calFevereiro.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calFevereiro.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calFevereiro.Header.TextColor = System.Drawing.Color.White
        Me.calFevereiro.ImageList = Nothing
        Me.calFevereiro.Location = New System.Drawing.Point(443, 37)
        Me.calFevereiro.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calFevereiro.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calFevereiro.Month.BackgroundImage = Nothing
        Me.calFevereiro.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calFevereiro.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calFevereiro.Name = "calFevereiro"
        Me.calFevereiro.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calFevereiro.ShowFooter = False
        Me.calFevereiro.ShowHeader = False
        Me.calFevereiro.Size = New System.Drawing.Size(200, 139)
        Me.calFevereiro.TabIndex = 3
        Me.calFevereiro.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calFevereiro.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'calJaneiro
        '
        Me.calJaneiro.ActiveMonth.Month = 1
        Me.calJaneiro.ActiveMonth.Year = 2010
        Me.calJaneiro.AllowDrop = True
        Me.calJaneiro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.calJaneiro.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.calJaneiro.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.calJaneiro.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calJaneiro.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.calJaneiro.Header.TextColor = System.Drawing.Color.White
        Me.calJaneiro.ImageList = Nothing
        Me.calJaneiro.Location = New System.Drawing.Point(237, 37)
        Me.calJaneiro.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.calJaneiro.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.calJaneiro.Month.BackgroundImage = Nothing
        Me.calJaneiro.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJaneiro.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJaneiro.Name = "calJaneiro"
        Me.calJaneiro.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.calJaneiro.ShowFooter = False
        Me.calJaneiro.ShowHeader = False
        Me.calJaneiro.Size = New System.Drawing.Size(200, 139)
        Me.calJaneiro.TabIndex = 3
        Me.calJaneiro.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.calJaneiro.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.MonthCalendar13)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1061, 539)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'MonthCalendar13
        '
        Me.MonthCalendar13.ActiveMonth.Month = 1
        Me.MonthCalendar13.ActiveMonth.Year = 2010
        Me.MonthCalendar13.AllowDrop = True
        Me.MonthCalendar13.Culture = New System.Globalization.CultureInfo("pt-PT")
        Me.MonthCalendar13.ExtendedSelectionKey = Pabo.Calendar.mcExtendedSelectionKey.None
        Me.MonthCalendar13.Footer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.MonthCalendar13.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.MonthCalendar13.Header.TextColor = System.Drawing.Color.White
        Me.MonthCalendar13.ImageList = Nothing
        Me.MonthCalendar13.Location = New System.Drawing.Point(3, 6)
        Me.MonthCalendar13.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.MonthCalendar13.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.MonthCalendar13.Month.BackgroundImage = Nothing
        Me.MonthCalendar13.Month.DateFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MonthCalendar13.Month.TextFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MonthCalendar13.Name = "MonthCalendar13"
        Me.MonthCalendar13.SelectionMode = Pabo.Calendar.mcSelectionMode.One
        Me.MonthCalendar13.ShowFooter = False
        Me.MonthCalendar13.Size = New System.Drawing.Size(830, 527)
        Me.MonthCalendar13.TabIndex = 3
        Me.MonthCalendar13.Weekdays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.MonthCalendar13.Weeknumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'txbLog
        '
        Me.txbLog.Location = New System.Drawing.Point(12, 583)
        Me.txbLog.Multiline = True
        Me.txbLog.Name = "txbLog"
        Me.txbLog.Size = New System.Drawing.Size(1069, 139)
        Me.txbLog.TabIndex = 6
        Me.txbLog.Text = "txbLog"
        '
        'frmFérias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1099, 734)
        Me.Controls.Add(Me.txbLog)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFérias"
        Me.Text = "Férias"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nudAno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tvwFuncionários As System.Windows.Forms.TreeView
    Friend WithEvents calDezembro As Pabo.Calendar.MonthCalendar
    Friend WithEvents calNovembro As Pabo.Calendar.MonthCalendar
    Friend WithEvents calOutubro As Pabo.Calendar.MonthCalendar
    Friend WithEvents calSetembro As Pabo.Calendar.MonthCalendar
    Friend WithEvents calAgosto As Pabo.Calendar.MonthCalendar
    Friend WithEvents calJulho As Pabo.Calendar.MonthCalendar
    Friend WithEvents calJunho As Pabo.Calendar.MonthCalendar
    Friend WithEvents calMaio As Pabo.Calendar.MonthCalendar
    Friend WithEvents calAbril As Pabo.Calendar.MonthCalendar
    Friend WithEvents calMarço As Pabo.Calendar.MonthCalendar
    Friend WithEvents calFevereiro As Pabo.Calendar.MonthCalendar
    Friend WithEvents calJaneiro As Pabo.Calendar.MonthCalendar
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MonthCalendar13 As Pabo.Calendar.MonthCalendar
    Friend WithEvents lblJaneiro As System.Windows.Forms.Label
    Friend WithEvents lblDezembro As System.Windows.Forms.Label
    Friend WithEvents lblAgosto As System.Windows.Forms.Label
    Friend WithEvents lblAbril As System.Windows.Forms.Label
    Friend WithEvents lblNovembro As System.Windows.Forms.Label
    Friend WithEvents lblJulho As System.Windows.Forms.Label
    Friend WithEvents lblMarço As System.Windows.Forms.Label
    Friend WithEvents lblOutubro As System.Windows.Forms.Label
    Friend WithEvents lblJunho As System.Windows.Forms.Label
    Friend WithEvents lblFevereiro As System.Windows.Forms.Label
    Friend WithEvents lblSetembro As System.Windows.Forms.Label
    Friend WithEvents lblMaio As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudAno As System.Windows.Forms.NumericUpDown
    Friend WithEvents txbLog As System.Windows.Forms.TextBox
    Friend WithEvents txbTotalDiasFérias As System.Windows.Forms.TextBox
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
