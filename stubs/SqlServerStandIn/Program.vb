' SqlServerStandIn: a stand-in for SQL Server used for development and tests, over PostgreSQL.
' Program.vb: reads the settings (App.config appSettings Port and PostgresConnection; --port N, --pg "...",
' --verbose override them), listens on 127.0.0.1 only and serves each client on its own thread.
Option Strict On
Option Infer On

Module Program
    Function Main(args As String()) As Integer
        Dim port = 14330
        Dim portSetting = ConfigurationManager.AppSettings("Port")
        If Not String.IsNullOrEmpty(portSetting) Then port = Integer.Parse(portSetting, CultureInfo.InvariantCulture)
        Dim pg = ConfigurationManager.AppSettings("PostgresConnection")
        Dim verbose = False
        Dim i = 0
        While i < args.Length
            Select Case args(i)
                Case "--port" : i += 1 : port = Integer.Parse(args(i), CultureInfo.InvariantCulture)
                Case "--pg" : i += 1 : pg = args(i)
                Case "--verbose" : verbose = True
                Case Else
                    Console.Error.WriteLine("usage: mono SqlServerStandIn.exe [--port N] [--pg ""Npgsql connection string""] [--verbose]")
                    Return 2
            End Select
            i += 1
        End While
        If String.IsNullOrEmpty(pg) Then
            Console.Error.WriteLine("No PostgreSQL connection string (appSettings PostgresConnection or --pg).")
            Return 2
        End If
        Dim listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SqlServerStandIn listening on 127.0.0.1:{0}", port)
        Dim spid = 50
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            Dim s = New Session(client, pg, Interlocked.Increment(spid), verbose)
            Dim th = New Thread(AddressOf s.Run) With {.IsBackground = True, .Name = "tds-" & spid.ToString(CultureInfo.InvariantCulture)}
            th.Start()
        Loop
    End Function
End Module
