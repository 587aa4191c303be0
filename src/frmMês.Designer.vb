<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMês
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMês))
        Me.calMês = New Pabo.Calendar.MonthCalendar()
        Me.btnMêsCorrente = New System.Windows.Forms.Button()
        Me.btnSubsídioFérias = New System.Windows.Forms.Button()
        Me.btnSubsídioNatal = New System.Windows.Forms.Button()
        Me.tvwFuncionários = New System.Windows.Forms.TreeView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txbDiasMês = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txbDiasBaixa = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txbDiasFérias = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txbDiasFaltas = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txbVencimentoBase = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txbDiasSubRefeição = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txbSubRefeição = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txbTaxaIRS = New System.Windows.Forms.TextBox()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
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
        'tvwFuncionários
        '
        Me.tvwFuncionários.Location = New System.Drawing.Point(218, 12)
        Me.tvwFuncionários.Name = "tvwFuncionários"
        Me.tvwFuncionários.Size = New System.Drawing.Size(200, 257)
        Me.tvwFuncionários.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txbDiasMês)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txbDiasBaixa)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txbDiasFérias)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txbDiasFaltas)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txbVencimentoBase)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txbDiasSubRefeição)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txbSubRefeição)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txbTaxaIRS)
        Me.GroupBox1.Location = New System.Drawing.Point(424, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 257)
        Me.GroupBox1.Text = "Valores do mês"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 0)
        Me.Label1.Text = "Dias do mês:"
        '
        'txbDiasMês
        '
        Me.txbDiasMês.Location = New System.Drawing.Point(150, 19)
        Me.txbDiasMês.Name = "txbDiasMês"
        Me.txbDiasMês.Size = New System.Drawing.Size(104, 20)
        Me.txbDiasMês.TabIndex = 0
        Me.txbDiasMês.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 0)
        Me.Label2.Text = "Dias de baixa:"
        '
        'txbDiasBaixa
        '
        Me.txbDiasBaixa.Location = New System.Drawing.Point(150, 45)
        Me.txbDiasBaixa.Name = "txbDiasBaixa"
        Me.txbDiasBaixa.Size = New System.Drawing.Size(104, 20)
        Me.txbDiasBaixa.TabIndex = 1
        Me.txbDiasBaixa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 0)
        Me.Label3.Text = "Dias de férias:"
        '
        'txbDiasFérias
        '
        Me.txbDiasFérias.Location = New System.Drawing.Point(150, 71)
        Me.txbDiasFérias.Name = "txbDiasFérias"
        Me.txbDiasFérias.Size = New System.Drawing.Size(104, 20)
        Me.txbDiasFérias.TabIndex = 2
        Me.txbDiasFérias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 0)
        Me.Label4.Text = "Dias de faltas:"
        '
        'txbDiasFaltas
        '
        Me.txbDiasFaltas.Location = New System.Drawing.Point(150, 97)
        Me.txbDiasFaltas.Name = "txbDiasFaltas"
        Me.txbDiasFaltas.Size = New System.Drawing.Size(104, 20)
        Me.txbDiasFaltas.TabIndex = 3
        Me.txbDiasFaltas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 0)
        Me.Label5.Text = "Vencimento base (€):"
        '
        'txbVencimentoBase
        '
        Me.txbVencimentoBase.Location = New System.Drawing.Point(150, 123)
        Me.txbVencimentoBase.Name = "txbVencimentoBase"
        Me.txbVencimentoBase.Size = New System.Drawing.Size(104, 20)
        Me.txbVencimentoBase.TabIndex = 4
        Me.txbVencimentoBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 0)
        Me.Label6.Text = "Dias sub. refeição:"
        '
        'txbDiasSubRefeição
        '
        Me.txbDiasSubRefeição.Location = New System.Drawing.Point(150, 149)
        Me.txbDiasSubRefeição.Name = "txbDiasSubRefeição"
        Me.txbDiasSubRefeição.Size = New System.Drawing.Size(104, 20)
        Me.txbDiasSubRefeição.TabIndex = 5
        Me.txbDiasSubRefeição.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 0)
        Me.Label7.Text = "Subsídio refeição (€):"
        '
        'txbSubRefeição
        '
        Me.txbSubRefeição.Location = New System.Drawing.Point(150, 175)
        Me.txbSubRefeição.Name = "txbSubRefeição"
        Me.txbSubRefeição.Size = New System.Drawing.Size(104, 20)
        Me.txbSubRefeição.TabIndex = 6
        Me.txbSubRefeição.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 204)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 0)
        Me.Label8.Text = "Taxa IRS (%):"
        '
        'txbTaxaIRS
        '
        Me.txbTaxaIRS.Location = New System.Drawing.Point(150, 201)
        Me.txbTaxaIRS.Name = "txbTaxaIRS"
        Me.txbTaxaIRS.Size = New System.Drawing.Size(104, 20)
        Me.txbTaxaIRS.TabIndex = 7
        Me.txbTaxaIRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGravar
        '
        Me.btnGravar.Location = New System.Drawing.Point(584, 275)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(100, 23)
        Me.btnGravar.TabIndex = 6
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'frmMês
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 310)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tvwFuncionários)
        Me.Controls.Add(Me.btnSubsídioNatal)
        Me.Controls.Add(Me.btnSubsídioFérias)
        Me.Controls.Add(Me.btnMêsCorrente)
        Me.Controls.Add(Me.calMês)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMês"
        Me.Text = "Mês"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents calMês As Pabo.Calendar.MonthCalendar
    Friend WithEvents btnMêsCorrente As System.Windows.Forms.Button
    Friend WithEvents btnSubsídioFérias As System.Windows.Forms.Button
    Friend WithEvents btnSubsídioNatal As System.Windows.Forms.Button
    Friend WithEvents tvwFuncionários As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txbDiasMês As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txbDiasBaixa As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txbDiasFérias As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txbDiasFaltas As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txbVencimentoBase As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txbDiasSubRefeição As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txbSubRefeição As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txbTaxaIRS As System.Windows.Forms.TextBox
    Friend WithEvents btnGravar As System.Windows.Forms.Button
End Class
