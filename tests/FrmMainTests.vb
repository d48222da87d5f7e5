Imports System.IO
Imports System.Reflection
Imports QuickRestoreMaker
Imports Xunit

' What the main window does, run through frmmain as the program's start creates it: the
' default instance that MyApplication.OnCreateMainForm hands to the framework.
Public Class FrmMainTests
    Implements IDisposable

    ' After each test, so that one that fails midway leaves no main form with a running timer.
    Public Sub Dispose() Implements IDisposable.Dispose
        Global.QuickRestoreMaker.My.MyProject.Forms.frmmain = Nothing
    End Sub

    Private Shared Function ShowMainForm() As frmmain
        Dim form As frmmain = Global.QuickRestoreMaker.My.MyProject.Forms.frmmain
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Clicks Create Restore Point and runs the timer until it stops.
    Private Shared Sub CreateRestorePoint(ByVal form As frmmain, ByVal folder As String)
        Environment.SetEnvironmentVariable("SYSTEMRESTORE_DIR", folder)
        form.btncreate.PerformClick()
        Do While form.timrrestore.Enabled
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    <Fact>
    Public Sub StartShowsTheMainFormWithItsBackgroundAndIcon()
        Dim form As frmmain = ShowMainForm()
        Assert.True(form.Visible)
        Assert.NotNull(form.BackgroundImage)
        Assert.NotNull(form.Icon)
    End Sub

    <Fact>
    Public Sub ClickOnTheNameBoxClearsItAndHidesTheStatus()
        Dim form As frmmain = ShowMainForm()
        form.lblstatus.Visible = True
        Assert.Equal("Enter name", form.txtname.Text)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.txtname, {EventArgs.Empty})
        Assert.Equal("", form.txtname.Text)
        Assert.False(form.lblstatus.Visible)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainForm()
        Dim form As frmmain = ShowMainForm()
        form.btnexit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub CreateRestorePointWritesTheNamedPoint()
        Dim form As frmmain = ShowMainForm()
        Dim folder As String = NewFolder()
        form.txtname.Text = "Before the update"
        CreateRestorePoint(form, folder)
        Assert.StartsWith("Restore Point successfully generated at ", form.lblstatus.Text)
        Assert.Equal(100, form.Progress.Value)
        Dim fields As String() = File.ReadAllLines(Path.Combine(folder, "RestorePoints.txt")).Single().Split(ControlChars.Tab)
        Assert.Equal({"1", "12", "100", "Before the update"}, {fields(0), fields(2), fields(3), fields(4)})
        Assert.True(form.btnexit.Enabled)
        Assert.True(form.lnktwc.Enabled)
    End Sub

    ' With no service to reach (no folder named) or without its folder System Restore is disabled;
    ' where the point can't be written it fails.
    <Theory>
    <InlineData(Nothing, "System Restore is currently Disabled")>
    <InlineData(False, "System Restore is currently Disabled")>
    <InlineData(True, "Error creating a Restore Point")>
    Public Sub CreateRestorePointReportsAFailure(ByVal folderExists As Boolean?, ByVal message As String)
        Dim form As frmmain = ShowMainForm()
        Dim folder As String = NewFolder()
        If folderExists Then
            Directory.CreateDirectory(Path.Combine(folder, "RestorePoints.txt"))
        Else
            Directory.Delete(folder)
        End If
        CreateRestorePoint(form, If(folderExists Is Nothing, Nothing, folder))
        Assert.StartsWith(message, form.lblstatus.Text)
        Assert.Equal(0, form.Progress.Value)
        Assert.True(form.btnexit.Enabled)
        Assert.True(form.lnktwc.Enabled)
    End Sub

End Class
