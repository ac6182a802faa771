' Stand-in for SQL-DMO's SQLServer object (SQL Server and its COM library can't be had here).
' It works on the machine's PostgreSQL, which stands in for SQL Server: Npgsql for commands,
' pg_dump and psql for the data files. A .mdf (and a backup file) holds its database as plain
' SQL text, as pg_dump writes it and psql reads it.
Imports System.Diagnostics
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

Public Class SQLServer
    Private sServer As String
    Private sLogin As String
    Private sPassword As String
    Private mBackupDevices As New BackupDevices

    ''' <summary>
    ''' Logs in to the server; a wrong password or an absent server throws its error.
    ''' </summary>
    Public Sub Connect(ByVal ServerName As String, ByVal Login As String, ByVal Password As String)
        sServer = ServerName
        sLogin = Login
        sPassword = Password
        MoKetNoi("master").Dispose()
    End Sub

    ''' <summary>
    ''' Ends the login: the object has to connect again before it is used.
    ''' </summary>
    Public Sub DisConnect()
        sServer = Nothing
        sLogin = Nothing
        sPassword = Nothing
    End Sub

    ''' <summary>
    ''' No service is started here: it connects as Connect does.
    ''' </summary>
    Public Sub Start(ByVal StartMode As Boolean, ByVal Server As String, ByVal Login As String, ByVal Password As String)
        Connect(Server, Login, Password)
    End Sub

    Public ReadOnly Property Databases() As Databases
        Get
            Dim mDatabases As New Databases
            Using cnn As NpgsqlConnection = MoKetNoi("master")
                Using cmd As New NpgsqlCommand("SELECT datname FROM pg_database WHERE NOT datistemplate ORDER BY datname", cnn)
                    Using rd As NpgsqlDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            Dim mDatabase As New Database
                            mDatabase.Name = rd.GetString(0)
                            mDatabase.mServer = Me
                            mDatabases.Add(mDatabase)
                        End While
                    End Using
                End Using
            End Using
            Return mDatabases
        End Get
    End Property

    Public ReadOnly Property BackupDevices() As BackupDevices
        Get
            Return mBackupDevices
        End Get
    End Property

    ''' <summary>
    ''' Drops the database, ending the sessions that use it.
    ''' </summary>
    Public Sub KillDatabase(ByVal DatabaseName As String)
        ThucThi("master", "DROP DATABASE " & TenDinhDanh(DatabaseName) & " WITH (FORCE)")
    End Sub

    ''' <summary>
    ''' DataFiles is "[mdf] [ldf]": the database is created from the .mdf and remembers both files.
    ''' </summary>
    Public Sub AttachDB(ByVal DatabaseName As String, ByVal DataFiles As String)
        Dim mFiles As MatchCollection = Regex.Matches(DataFiles, "\[([^\]]*)\]")
        If mFiles.Count < 2 Then Throw New ArgumentException("DataFiles must name the .mdf and the .ldf: " & DataFiles)
        Dim sMdf As String = mFiles(0).Groups(1).Value
        Dim sLdf As String = mFiles(1).Groups(1).Value
        If Not File.Exists(sLdf) Then Throw New FileNotFoundException("Log file not found: " & sLdf, sLdf)
        NapDuLieu(DatabaseName, File.ReadAllText(sMdf))
        ' The files are kept as the database's comment, for DetachDB.
        Dim sLenh As String = LayGiaTri("SELECT format('COMMENT ON DATABASE %I IS %L', @ten, @taptin)", DatabaseName, sMdf & vbLf & sLdf)
        ThucThi("master", sLenh)
    End Sub

    ''' <summary>
    ''' Writes the database back into the .mdf it was attached from, then drops it.
    ''' </summary>
    Public Sub DetachDB(ByVal DatabaseName As String, ByVal bCheckStats As Boolean)
        Dim sTapTin As String = LayGiaTri("SELECT shobj_description(oid, 'pg_database') FROM pg_database WHERE datname = @ten", DatabaseName, Nothing)
        If String.IsNullOrEmpty(sTapTin) Then Throw New InvalidOperationException("Database '" & DatabaseName & "' has no data files to detach to.")
        File.WriteAllText(sTapTin.Split(vbLf)(0), XuatDuLieu(DatabaseName))
        ThucThi("master", "DROP DATABASE " & TenDinhDanh(DatabaseName))
    End Sub

    ''' <summary>
    ''' Creates the database and loads the SQL text into it; on a failure the new database is dropped.
    ''' </summary>
    Friend Sub NapDuLieu(ByVal DatabaseName As String, ByVal sDuLieu As String)
        ThucThi("master", "CREATE DATABASE " & TenDinhDanh(DatabaseName))
        Try
            ChayChuongTrinh("psql", "-X -q -v ON_ERROR_STOP=1", DatabaseName, sDuLieu)
        Catch
            ThucThi("master", "DROP DATABASE " & TenDinhDanh(DatabaseName))
            Throw
        End Try
    End Sub

    Friend Function XuatDuLieu(ByVal DatabaseName As String) As String
        Return ChayChuongTrinh("pg_dump", "--no-owner --no-acl", DatabaseName, "")
    End Function

    Friend Function TimThietBi(ByVal sTen As String) As BackupDevice
        For Each mDevice As BackupDevice In mBackupDevices
            If mDevice.Name = sTen Then Return mDevice
        Next
        Throw New ArgumentException("Backup device '" & sTen & "' does not exist.")
    End Function

    Friend Sub ThucThi(ByVal DatabaseName As String, ByVal sLenh As String)
        Using cnn As NpgsqlConnection = MoKetNoi(DatabaseName)
            Using cmd As New NpgsqlCommand(sLenh, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Function LayGiaTri(ByVal sLenh As String, ByVal sTen As String, ByVal sTapTin As String) As String
        Using cnn As NpgsqlConnection = MoKetNoi("master")
            Using cmd As New NpgsqlCommand(sLenh, cnn)
                cmd.Parameters.AddWithValue("ten", sTen)
                If sTapTin IsNot Nothing Then cmd.Parameters.AddWithValue("taptin", sTapTin)
                Dim oKetQua As Object = cmd.ExecuteScalar()
                If oKetQua Is Nothing OrElse IsDBNull(oKetQua) Then Return Nothing
                Return oKetQua.ToString()
            End Using
        End Using
    End Function

    Private Function MoKetNoi(ByVal DatabaseName As String) As NpgsqlConnection
        Dim cnn As New NpgsqlConnection(ChuoiKetNoi(DatabaseName))
        cnn.Open()
        Return cnn
    End Function

    Private Function ChuoiKetNoi(ByVal DatabaseName As String) As String
        Dim csb As New NpgsqlConnectionStringBuilder()
        csb.Host = sServer
        csb.Username = sLogin
        csb.Password = sPassword
        csb.Database = DatabaseName
        csb.Pooling = False
        csb.Timeout = 5
        Return csb.ConnectionString
    End Function

    ''' <summary>
    ''' Runs psql or pg_dump on the database with this server's login; returns what it prints.
    ''' </summary>
    Private Function ChayChuongTrinh(ByVal sChuongTrinh As String, ByVal sThamSo As String, ByVal DatabaseName As String, ByVal sDauVao As String) As String
        Dim psi As New ProcessStartInfo(sChuongTrinh, sThamSo)
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        psi.StandardOutputEncoding = Encoding.UTF8
        psi.StandardErrorEncoding = Encoding.UTF8
        psi.EnvironmentVariables("PGHOST") = sServer
        psi.EnvironmentVariables("PGUSER") = sLogin
        psi.EnvironmentVariables("PGPASSWORD") = sPassword
        psi.EnvironmentVariables("PGDATABASE") = DatabaseName
        psi.EnvironmentVariables("PGCLIENTENCODING") = "UTF8"
        Using p As Process = Process.Start(psi)
            Dim tKetQua = p.StandardOutput.ReadToEndAsync()
            Dim tLoi = p.StandardError.ReadToEndAsync()
            Dim bDauVao() As Byte = New UTF8Encoding(False).GetBytes(sDauVao)
            p.StandardInput.BaseStream.Write(bDauVao, 0, bDauVao.Length)
            p.StandardInput.Close()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception(sChuongTrinh & ": " & tLoi.Result.Trim())
            Return tKetQua.Result
        End Using
    End Function

    Friend Shared Function TenDinhDanh(ByVal sTen As String) As String
        Return """" & sTen.Replace("""", """""") & """"
    End Function
End Class

''' <summary>
''' SQL-DMO's coclass name for SQLServer.
''' </summary>
Public Class SQLServerClass
    Inherits SQLServer
End Class
