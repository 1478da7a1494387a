' Stand-in for Windows file security (Directory.GetAccessControl / SetAccessControl, NTAccount),
' which Mono does not support. Compiled into SetPer only off Windows, with only what Form1 calls:
' the owner becomes the named user's POSIX owner, and a FullControl Allow rule for the owner gives
' the owner read, write and execute, through Mono.Posix.
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports Mono.Unix

Namespace Global.System.Security.Principal
    Friend NotInheritable Class NTAccount
        Public ReadOnly Value As String

        Public Sub New(ByVal name As String)
            Value = name
        End Sub

        ' A Windows name may carry a domain ("DOMAIN\user"); the POSIX user is the part after it.
        Friend ReadOnly Property UserName() As String
            Get
                Return Value.Substring(Value.LastIndexOf("\"c) + 1)
            End Get
        End Property
    End Class
End Namespace

Namespace Global.System.Security.AccessControl
    Friend NotInheritable Class FileSystemAccessRule
        Public ReadOnly Identity As NTAccount
        Public ReadOnly Rights As FileSystemRights
        Public ReadOnly Type As AccessControlType

        Public Sub New(ByVal identity As NTAccount, ByVal rights As FileSystemRights, ByVal type As AccessControlType)
            Me.Identity = identity
            Me.Rights = rights
            Me.Type = type
        End Sub
    End Class

    Friend NotInheritable Class DirectorySecurity
        Friend Owner As NTAccount
        Friend ReadOnly Rules As New List(Of FileSystemAccessRule)

        Public Sub SetOwner(ByVal identity As NTAccount)
            Owner = identity
        End Sub

        Public Sub AddAccessRule(ByVal rule As FileSystemAccessRule)
            Rules.Add(rule)
        End Sub
    End Class
End Namespace

Namespace Global.System.IO
    Friend NotInheritable Class Directory
        Public Shared Function GetAccessControl(ByVal path As String) As DirectorySecurity
            Return New DirectorySecurity()
        End Function

        Public Shared Function GetAccessControl(ByVal path As String, ByVal includeSections As AccessControlSections) As DirectorySecurity
            Return New DirectorySecurity()
        End Function

        Public Shared Sub SetAccessControl(ByVal path As String, ByVal directorySecurity As DirectorySecurity)
            ' Native calls do not see MONO_IOMAP, so the Windows separators are turned round here.
            Dim file As New UnixFileInfo(path.Replace("\"c, "/"c))
            If directorySecurity.Owner IsNot Nothing Then file.SetOwner(directorySecurity.Owner.UserName)
            For Each rule As FileSystemAccessRule In directorySecurity.Rules
                If rule.Type = AccessControlType.Allow AndAlso (rule.Rights And FileSystemRights.FullControl) = FileSystemRights.FullControl _
                  AndAlso rule.Identity.UserName = file.OwnerUser.UserName Then
                    file.FileAccessPermissions = file.FileAccessPermissions Or FileAccessPermissions.UserReadWriteExecute
                End If
            Next
        End Sub
    End Class
End Namespace
