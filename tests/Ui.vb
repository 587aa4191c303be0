Imports System.Drawing.Printing
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' steps on one UI thread, where the program's forms live. The program starts as
''' it does for a user: My.Settings point at the SQL Server stand-in and frmMain opens, whose Load
''' reads the configuration. Message boxes and print previews that the program opens are recorded
''' and closed.
''' </summary>
Public NotInheritable Class Ui

    Private Shared m_controlo As Control
    Private Shared ReadOnly m_trinco As New Object

    ''' <summary>The text of each message box closed, in order.</summary>
    Public Shared ReadOnly Mensagens As New List(Of String)
    ''' <summary>The number of pages of each print preview closed, in order.</summary>
    Public Shared ReadOnly Páginas As New List(Of Integer)

    Public Shared ReadOnly Property Main As frmMain
        Get
            Return Salários.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Runs a step on the UI thread and waits for it, for 60 seconds at most.</summary>
    Public Shared Sub Correr(ByVal passo As Action)
        SyncLock m_trinco
            If m_controlo Is Nothing Then subIniciar()
        End SyncLock
        Dim erro As Exception = Nothing
        Dim resultado As IAsyncResult = m_controlo.BeginInvoke(New MethodInvoker(Sub()
                                                                                     Try
                                                                                         passo()
                                                                                     Catch ex As Exception
                                                                                         erro = ex
                                                                                     End Try
                                                                                 End Sub))
        If Not resultado.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("UI step did not end")
        If erro IsNot Nothing Then Throw New Exception(erro.Message, erro)
    End Sub

    ''' <summary>Clicks a button of the main menu and returns the form it opened (default instances live on the UI thread).</summary>
    Public Shared Function Abrir(Of T)(ByVal botão As Func(Of frmMain, Button), ByVal formulário As Func(Of T)) As T
        Correr(Sub() botão(Main).PerformClick())
        Return Valor(formulário)
    End Function

    Public Shared Function Valor(Of T)(ByVal função As Func(Of T)) As T
        Dim r As T
        Correr(Sub() r = função())
        Return r
    End Function

    Private Shared Sub subIniciar()
        Dim pronto As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                m_controlo = New Control()
                                m_controlo.CreateControl()
                                Dim h As IntPtr = m_controlo.Handle
                                ' Two timers: a timer does not tick again while its own handler runs, and
                                ' running a document again can raise message boxes.
                                Dim temporizadorPreview As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler temporizadorPreview.Tick, AddressOf subFecharPreview
                                temporizadorPreview.Start()
                                Dim temporizadorMensagens As New System.Windows.Forms.Timer With {.Interval = 100}
                                AddHandler temporizadorMensagens.Tick, AddressOf subFecharMensagens
                                temporizadorMensagens.Start()

                                Dim porta As String = If(Environment.GetEnvironmentVariable("SALARIOS_SQL_PORT"), "14330")
                                Salários.My.MySettings.Default.strDataSouce = "localhost," & porta
                                Salários.My.MySettings.Default.bolAutenticaçãoSqlWindows = False
                                Salários.My.MySettings.Default.bolAutenticaçãoSqlServer = True
                                Salários.My.MySettings.Default.strSqlLogin = "sa"
                                Main.Show()
                                pronto.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        pronto.WaitOne()
    End Sub

    Private Shared Sub subFecharPreview(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog).Where(Function(p) p.Visible).ToList()
            ' The document is run again, as the preview's own print button would.
            Dim doc As PrintDocument = f.Document
            Dim controlador As New PreviewPrintController
            doc.PrintController = controlador
            doc.Print()
            Páginas.Add(controlador.GetPreviewPageInfo().Length)
            f.Close()
        Next
    End Sub

    Private Shared Sub subFecharMensagens(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(m) m.Visible AndAlso m.GetType().Name.Contains("MessageBox")).ToList()
            Dim campo As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Mensagens.Add(If(campo IsNot Nothing, CStr(campo.GetValue(f)), f.Text))
            f.Close()
        Next
    End Sub

End Class

''' <summary>Test data written and read straight in the stand-in's database.</summary>
Public NotInheritable Class Bd

    Public Shared Sub Executar(ByVal strSql As String, ByVal ParamArray valores As Object())
        Ui.Correr(Sub()
                      Using con As New SqlConnection(Settings.strSQLConnection)
                          Dim cmd As New SqlCommand(strSql, con)
                          For i As Integer = 0 To valores.Length - 1
                              cmd.Parameters.AddWithValue("@p" & i, valores(i))
                          Next
                          con.Open()
                          cmd.ExecuteNonQuery()
                      End Using
                  End Sub)
    End Sub

    Public Shared Function Linhas(ByVal strSql As String, ByVal ParamArray valores As Object()) As DataTable
        Dim dt As New DataTable
        Ui.Correr(Sub()
                      Dim da As New SqlDataAdapter(strSql, Settings.strSQLConnection)
                      For i As Integer = 0 To valores.Length - 1
                          da.SelectCommand.Parameters.AddWithValue("@p" & i, valores(i))
                      Next
                      da.Fill(dt)
                  End Sub)
        Return dt
    End Function

    ''' <summary>An employee, admitted on 1 January 2000, with valid NIF and Social Security numbers.</summary>
    Public Shared Sub Funcionário(ByVal número As Integer, ByVal nome As String, Optional ByVal sócio As String = "")
        Executar("INSERT INTO Funcionários VALUES (@p0, @p1, 'Operário', @p2, '1234567890', '123456789', '003501230000123456777', '20000101', '', '20000101')", número, nome, sócio)
    End Sub

    Public Shared Sub Mês(ByVal número As Integer, ByVal ano As Integer, ByVal mês As Integer, ByVal vencimento As Single, ByVal diasFaltas As Integer, ByVal diasSubRefeição As Integer, ByVal subRefeição As Single, ByVal taxaIRS As Single)
        Executar("INSERT INTO Mês VALUES (@p0, @p1, @p2, 30, 0, 0, @p3, @p4, @p5, @p6, @p7)", número, ano, mês, diasFaltas, vencimento, diasSubRefeição, subRefeição, taxaIRS)
    End Sub

End Class
