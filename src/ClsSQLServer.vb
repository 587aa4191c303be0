' Wraps SMO's SQL Server discovery and turns its DataTable result into an array of ServerInstance
' objects. The parameterless EnumerateServers passes an empty name to the other overload. That
' overload browses the network when the name is empty and otherwise asks SMO about the named
' computer. Each table row is read by column name and copied into a new ServerInstance, in row
' order, one slot per row. ServerInstance only holds the five values through get/set properties
' and has no behaviour of its own.
Imports Microsoft.SqlServer

Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Smo.Agent

'''<summary>
'''Class for enumerating and querying the available instances of SQL Server.
'''</summary>
Public Class clsSqlServer
    '''<summary>
    '''Instance properties and methods.
    '''</summary>
    '''<remarks>Used when EnumAvailableSqlServers is called
    ''' </remarks>
    Public Class ServerInstance
        ''' <summary>
        ''' The fields are set by the constructor and change only through the matching setters; no
        ''' value is checked or normalised.
        ''' </summary>
        Private m_name As String = ""
        Private m_server As String = ""
        Private m_instance As String = ""
        Private m_clustered As Boolean
        Private m_local As Boolean

        Public Sub New(ByVal name As String, ByVal server As String, ByVal instance As String, ByVal clustered As Boolean, ByVal local As Boolean)
            m_name = name
            m_server = server
            m_instance = instance
            m_clustered = clustered
            m_local = local
        End Sub

        Public Property Name As String
            Get
                Return m_name
            End Get
            Set(value As String)
                m_name = value
            End Set
        End Property

        Public Property Server As String
            Get
                Return m_server
            End Get
            Set(value As String)
                m_server = value
            End Set
        End Property

        Public Property Instance As String
            Get
                Return m_instance
            End Get
            Set(value As String)
                m_instance = value
            End Set
        End Property

        Public Property IsClustered As Boolean
            Get
                Return m_clustered
            End Get
            Set(value As Boolean)
                m_clustered = value
            End Set
        End Property

        Public Property IsLocal As Boolean
            Get
                Return m_local
            End Get
            Set(value As Boolean)
                m_local = value
            End Set
        End Property

    End Class

    '''<summary>
    '''Enumerate all the available instances of SQL Server.
    '''</summary>
    Public Shared Function EnumerateServers() As ServerInstance()
        ' An empty string, not Nothing, must be passed, because the overload reads Length and
        ' would throw on Nothing.
        Return EnumerateServers("")
    End Function


    '''<summary>
    '''Enumerate all the available instances of SQL Server on the given computer.
    '''</summary>
    Public Shared Function EnumerateServers(ByVal computerName As String) As ServerInstance()

        Dim dataTable As DataTable = Nothing
        ' An empty name selects network-wide discovery, and any other text goes to SMO as a
        ' computer name. A Nothing argument throws NullReferenceException here, before SMO is
        ' called.
        If computerName.Length = 0 Then
            ' Enumerate SQL Servers on the local network.
            dataTable = SmoApplication.EnumAvailableSqlServers()
        Else
            ' Enumerate SQL Servers on the given computer.
            dataTable = SmoApplication.EnumAvailableSqlServers(computerName)

        End If

        ' The upper bound is Rows.Count - 1, so there is exactly one slot per row; with no rows
        ' the result is an empty array, not Nothing.
        Dim serverInstances(dataTable.Rows.Count - 1) As ServerInstance
        Dim server As ServerInstance
        Dim row As DataRow
        For rowNumber As Integer = 0 To dataTable.Rows.Count - 1
            row = dataTable.Rows(rowNumber)
            Dim instanceName As String = row("Name").ToString()
            Dim serverName As String = row("Server").ToString()
            Dim instance As String = row("Instance").ToString()
            ' The flag cells are turned into text and converted with CBool, so True/False text
            ' parses; a DBNull cell becomes an empty string, which CBool rejects with an exception
            ' not caught here.
            Dim clustered As Boolean = CBool(row("IsClustered").ToString())
            Dim local As Boolean = CBool(row("IsLocal").ToString())
            server = New ServerInstance(instanceName, serverName, instance, clustered, local)
            serverInstances(rowNumber) = server
        Next
        Return serverInstances

    End Function 'EnumerateServers 
End Class
