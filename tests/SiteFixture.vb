Imports System.Data.Common
Imports System.Diagnostics
Imports System.IO
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' Starts a copy of the built site through start.sh, on free loopback ports and with a fresh
''' database, and gives the tests its address and its database.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' The copied site folder. start.sh receives it as SITE, and Sql opens App_Data/naija.db under
    ''' it.
    ''' </summary>
    Public ReadOnly Site As String
    ''' <summary>
    ''' Passed to start.sh as RUN_DIR. The recovery test reads mail.log from here.
    ''' </summary>
    Public ReadOnly RunDir As String
    Public ReadOnly BaseUrl As String
    ''' <summary>
    ''' A unique temp root holding both the site copy and RunDir, deleted whole on Dispose.
    ''' </summary>
    Private ReadOnly Work As String
    Private ReadOnly Server As Process

    Public Sub New()
        Dim repo As String = AppContext.BaseDirectory
        ' Walks up from the test binaries until a folder holds start.sh. TrimEnd makes
        ' GetDirectoryName drop a folder rather than just a trailing slash.
        Do Until File.Exists(Path.Combine(repo, "start.sh"))
            repo = Path.GetDirectoryName(repo.TrimEnd("/"c))
        Loop
        Work = Path.Combine(Path.GetTempPath(), "site-tests-" & Guid.NewGuid().ToString("N"))
        Site = Path.Combine(Work, "site")
        RunDir = Path.Combine(Work, "run")
        Dim port As Integer = FreePort()
        ' The copy starts without naija.db or UsersStyles. Every port="…" attribute in the copied
        ' Web.config is set to a second free port, separate from the HTTP port.
        Shell($"mkdir -p '{Work}' && cp -r '{repo}/src' '{Site}' && rm -rf '{Site}/App_Data/naija.db' '{Site}/UsersStyles' && " &
              $"sed -i 's/port=""[0-9]*""/port=""{FreePort()}""/' '{Site}/Web.config'")
        BaseUrl = $"http://127.0.0.1:{port}/"
        Dim start As New ProcessStartInfo("bash", $"'{repo}/start.sh'") With {.UseShellExecute = False}
        start.EnvironmentVariables("SITE") = Site
        start.EnvironmentVariables("PORT") = port.ToString()
        start.EnvironmentVariables("RUN_DIR") = RunDir
        Server = Process.Start(start)
        ' The server counts as ready once rss.aspx returns a channel. Errors are ignored, retrying
        ' every 500 ms, until 90 seconds pass. After that the exception escapes and the fixture
        ' fails.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(90)
        Do
            Threading.Thread.Sleep(500)
            Try
                If New Browser(BaseUrl).Get("rss.aspx").Contains("<channel>") Then Exit Do
            Catch ex As Exception When DateTime.Now < deadline
            End Try
        Loop
    End Sub

    ''' <summary>Runs SQL on the site's database; returns the first column of each row as text.</summary>
    Public Function Sql(ByVal command As String, ParamArray values() As Object) As List(Of String)
        ' Each call opens and closes its own connection, so no handle is kept between calls.
        Using connection As DbConnection = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
            connection.ConnectionString = "Data Source=" & Path.Combine(Site, "App_Data", "naija.db")
            connection.Open()
            Dim cmd As DbCommand = connection.CreateCommand()
            cmd.CommandText = command
            For Each value As Object In values
                ' Parameters are unnamed and bind to ? placeholders in the order given.
                Dim parameter As DbParameter = cmd.CreateParameter()
                parameter.Value = value
                cmd.Parameters.Add(parameter)
            Next
            Dim rows As New List(Of String)
            ' Statements that return no rows, such as INSERT or DELETE, also run here and give an
            ' empty list.
            Using reader As DbDataReader = cmd.ExecuteReader()
                While reader.Read()
                    ' Convert.ToString turns a DBNull first column into an empty string.
                    rows.Add(Convert.ToString(reader(0)))
                End While
            End Using
            Return rows
        End Using
    End Function

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system choose a free loopback port, which is read back and released.
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    Private Shared Sub Shell(ByVal script As String)
        ' Double quotes are escaped so the whole script fits inside bash -c "…". A non-zero exit
        ' throws with the script text.
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", "-c """ & script.Replace("""", "\""") & """") With {.UseShellExecute = False})
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New InvalidOperationException("failed: " & script)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends TERM to the start.sh process and waits up to 20 seconds before deleting the work
        ' folder.
        Shell($"kill -TERM {Server.Id}")
        Server.WaitForExit(20000)
        Shell($"rm -rf '{Work}'")
    End Sub
End Class

''' <summary>
''' Binds the "Site" name to one SiteFixture, built before the collection's first test and disposed
''' after its last.
''' </summary>
<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class
