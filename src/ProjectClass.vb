''' <summary>
''' Keeps a client name and a project name, both empty at start. Read copies them into another
''' instance, Write copies them back, and IsModified reports whether either name differs between its
''' two arguments; VB string comparison treats a Nothing name as equal to an empty one.
''' </summary>
Public Class ProjectClass
    Public Property ClientName As String
    Public Property ProjectName As String

    Public Sub New()
        ClientName = ""
        ProjectName = ""
    End Sub

    Public Function IsModified(current As ProjectClass, tempProject As ProjectClass)
        If current.ClientName <> tempProject.ClientName Or
            current.ProjectName <> tempProject.ProjectName Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies this instance's values into the argument; Write copies the other way.
    ''' </summary>
    Public Sub Read(current As ProjectClass)
        current.ClientName = ClientName
        current.ProjectName = ProjectName
    End Sub

    Public Sub Write(current As ProjectClass)
        ClientName = current.ClientName
        ProjectName = current.ProjectName
    End Sub
End Class
