Imports System.Security.Permissions
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' End stops the process here, so the form is never shown.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This is the file that you want to change permessions on
        SetPermissions(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\eNotice\MsgData.xml")
        SetPermissions(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\eNotice\UMMID.xml")

        End

    End Sub

    Public Sub SetPermissions(ByVal SourceFilePath As String)

        ' A missing file is skipped without error, so either file may be absent.
        If File.Exists(SourceFilePath) Then

            'get a DirectorySecurity object that represents the
            'current security settings
            Dim directorySec As DirectorySecurity = _
                Directory.GetAccessControl(SourceFilePath, AccessControlSections.Owner)

            Dim newOwner As New NTAccount(WindowsIdentity.GetCurrent().Name)

            'set the owner in the object
            directorySec.SetOwner(newOwner)

            'apply the new permissions
            Directory.SetAccessControl(SourceFilePath, directorySec)

            ' Read the security settings again with the default sections so the access list is
            ' included, since the object from the owner step holds only the owner section.
            Dim FileAcl As DirectorySecurity = Directory.GetAccessControl(SourceFilePath)
            ' Full control goes to the same account made owner above.
            Dim AccRule As FileSystemAccessRule = New FileSystemAccessRule(newOwner, FileSystemRights.FullControl, AccessControlType.Allow)
            FileAcl.AddAccessRule(AccRule)
            Directory.SetAccessControl(SourceFilePath, FileAcl)

        End If

    End Sub

End Class
