' Stand-in for SQL-DMO's Application object and its registered server groups. The registered
' servers come from RegisteredServers.txt beside the program: one server a line, as
' Group\Server or Group\SubGroup\Server.
Public Class Application
    Private mServerGroups As New ServerGroups

    Public ReadOnly Property ServerGroups() As ServerGroups
        Get
            Return mServerGroups
        End Get
    End Property
End Class

Public Class ServerGroups
    Inherits List(Of ServerGroup)

    ''' <summary>
    ''' Reads the registered servers again.
    ''' </summary>
    Public Sub Refresh()
        Clear()
        For Each strLine As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RegisteredServers.txt"))
            Dim strPhan() As String = strLine.Trim().Split("\"c)
            If strPhan.Length < 2 Then Continue For
            Dim mNhom As ServerGroups = Me
            Dim mServerGroup As ServerGroup = Nothing
            For i As Integer = 0 To strPhan.Length - 2
                Dim sTen As String = strPhan(i)
                mServerGroup = mNhom.Find(Function(g) g.Name = sTen)
                If mServerGroup Is Nothing Then
                    mServerGroup = New ServerGroup
                    mServerGroup.Name = sTen
                    mNhom.Add(mServerGroup)
                End If
                mNhom = mServerGroup.ServerGroups
            Next
            Dim mServer As New RegisteredServer
            mServer.Name = strPhan(strPhan.Length - 1)
            mServerGroup.RegisteredServers.Add(mServer)
        Next
    End Sub
End Class

Public Class ServerGroup
    Public Name As String
    Public ServerGroups As New ServerGroups
    Public RegisteredServers As New List(Of RegisteredServer)
End Class

Public Class RegisteredServer
    Public Name As String
End Class
