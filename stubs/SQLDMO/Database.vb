' Stand-in for SQL-DMO's Database, Databases, BackupDevice, Backup and Restore objects, over
' PostgreSQL (see SQLServer.vb).
Imports System.Text.RegularExpressions

Public Class Database
    Public Name As String
    Friend mServer As SQLServer

    ''' <summary>
    ''' Runs the command in this database. T-SQL's "DBCC SHRINKDATABASE ([name],target)" is
    ''' carried out as VACUUM FULL in the named database.
    ''' </summary>
    Public Sub ExecuteImmediate(ByVal Command As String)
        Dim mShrink As Match = Regex.Match(Command, "^\s*DBCC\s+SHRINKDATABASE\s*\(\s*\[((?:[^\]]|\]\])*)\]", RegexOptions.IgnoreCase)
        If mShrink.Success Then
            mServer.ThucThi(mShrink.Groups(1).Value.Replace("]]", "]"), "VACUUM FULL")
        Else
            mServer.ThucThi(Name, Command)
        End If
    End Sub

    Public Sub Remove()
        mServer.ThucThi("master", "DROP DATABASE " & SQLServer.TenDinhDanh(Name))
    End Sub
End Class

Public Class Databases
    Inherits List(Of Database)

    ''' <summary>
    ''' The database of that name, in any case; throws when the server has none.
    ''' </summary>
    Default Public Shadows ReadOnly Property Item(ByVal Name As String) As Database
        Get
            For Each mDatabase As Database In Me
                If String.Compare(mDatabase.Name, Name, True) = 0 Then Return mDatabase
            Next
            Throw New ArgumentException("Database '" & Name & "' does not exist on the server.")
        End Get
    End Property
End Class

Public Enum SQLDMO_DEVICE_TYPE
    SQLDMODevice_DiskDump
End Enum

Public Enum SQLDMO_BACKUP_TYPE
    SQLDMOBackup_Database
End Enum

Public Enum SQLDMO_RESTORE_TYPE
    SQLDMORestore_Database
End Enum

Public Class BackupDevice
    Public Name As String
    Public PhysicalLocation As String
    Public Type As SQLDMO_DEVICE_TYPE
    Friend mBackupDevices As BackupDevices

    ''' <summary>
    ''' Takes the device off its server's list; the file stays.
    ''' </summary>
    Public Sub Remove()
        mBackupDevices.Remove(Me)
    End Sub
End Class

Public Class BackupDevices
    Inherits List(Of BackupDevice)

    Public Shadows Sub Add(ByVal Device As BackupDevice)
        Device.mBackupDevices = Me
        MyBase.Add(Device)
    End Sub
End Class

Public Class Backup
    Public Database As String
    Public Devices As String
    Public Action As SQLDMO_BACKUP_TYPE

    ''' <summary>
    ''' Writes the database into the file of the device named in Devices.
    ''' </summary>
    Public Sub SQLBackup(ByVal Server As SQLServer)
        Dim sDuLieu As String = Server.XuatDuLieu(Database)
        IO.File.WriteAllText(Server.TimThietBi(Devices).PhysicalLocation, sDuLieu)
    End Sub
End Class

Public Class Restore
    Public Database As String
    Public Devices As String
    Public Action As SQLDMO_RESTORE_TYPE

    ''' <summary>
    ''' Creates the database from the file of the device named in Devices.
    ''' </summary>
    Public Sub SQLRestore(ByVal Server As SQLServer)
        Server.NapDuLieu(Database, IO.File.ReadAllText(Server.TimThietBi(Devices).PhysicalLocation))
    End Sub
End Class
