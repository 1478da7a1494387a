Imports System.IO
Imports Mono.Unix
Imports Xunit

Public Class SetPermissionsTests

    ''' <summary>
    ''' GetRealUser gives the user that runs the test host, and SetPer runs as that same user, so it
    ''' is the owner expected afterwards.
    ''' </summary>
    Private Shared ReadOnly CurrentUser As String = UnixUserInfo.GetRealUser().UserName

    ' SetPer run as eNotice runs it: both data files, owned by another user with no permissions,
    ' become the current user's with owner read, write and execute.
    <Fact>
    Public Sub SetPerMakesTheCurrentUserOwnerOfBothDataFilesWithFullControl()
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "eNotice")
        Directory.CreateDirectory(folder)
        Dim files() As String = {Path.Combine(folder, "MsgData.xml"), Path.Combine(folder, "UMMID.xml")}
        For Each file As String In files
            ' An empty file is enough, because only the owner and the permission bits are checked.
            If Not IO.File.Exists(file) Then IO.File.WriteAllText(file, "")
            Dim info As New UnixFileInfo(file)
            ' With the owner set to nobody and the mode set to 0, only SetPer's own work can make
            ' the file the current user's with read, write and execute.
            info.SetOwner("nobody")
            info.FileAccessPermissions = 0
        Next

        Dim start As New ProcessStartInfo("mono", "SetPer.exe")
        start.UseShellExecute = False
        start.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' MONO_IOMAP=all lets SetPer's backslash-separated Windows paths resolve on this file
        ' system.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using setPer As Process = Process.Start(start)
            ' WaitForExit returns False after 60 seconds if SetPer is still running, so the test
            ' fails instead of hanging.
            Assert.True(setPer.WaitForExit(60000))
            Assert.Equal(0, setPer.ExitCode)
        End Using

        For Each file As String In files
            Dim info As New UnixFileInfo(file)
            Assert.Equal(CurrentUser, info.OwnerUser.UserName)
            ' The mask compares only the owner's three bits; the group and other bits may hold
            ' anything.
            Assert.Equal(FileAccessPermissions.UserReadWriteExecute, info.FileAccessPermissions And FileAccessPermissions.UserReadWriteExecute)
        Next
    End Sub

    <Fact>
    Public Sub AMissingFileIsSkippedWithoutError()
        ' The folder named by a fresh Guid is never created, so the path cannot exist.
        Dim missing As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "MsgData.xml")

        Using form As New Global.SetPer.Form1()
            ' SetPermissions is called directly on Form1 without starting SetPer, and it must
            ' return without throwing.
            form.SetPermissions(missing)
        End Using

        ' Skipping the missing file also means the call must not create it.
        Assert.False(File.Exists(missing))
    End Sub

End Class
