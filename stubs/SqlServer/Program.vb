' Stand-in for the site's SQL Server WMS database (a host that cannot be had here).
' This file: the console start. SqlServer.exe [--port 14333] [--seed <file>]; schema.sql, seed.sql
' and procs/ are taken from beside the exe. Prints one line when listening, runs until killed.
Imports System.IO
Imports System.Threading

Module Program

  Sub Main(ByVal args As String())
    Dim BaseDir As String = AppDomain.CurrentDomain.BaseDirectory
    Dim Port As Integer = 14333
    Dim SeedFile As String = Path.Combine(BaseDir, "seed.sql")
    Dim i As Integer = 0
    Do While i < args.Length
      Select Case args(i)
        Case "--port"
          i += 1
          Port = CInt(args(i))
        Case "--seed"
          i += 1
          SeedFile = Path.GetFullPath(args(i))
        Case Else
          Console.Error.WriteLine("Usage: SqlServer.exe [--port <port>] [--seed <file>]")
          Environment.Exit(2)
      End Select
      i += 1
    Loop
    Dim Server As New TdsServer(Port, Path.Combine(BaseDir, "schema.sql"), SeedFile, Path.Combine(BaseDir, "procs"))
    Server.Start()
    Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & Server.Port)
    Thread.Sleep(Timeout.Infinite)
  End Sub

End Module
