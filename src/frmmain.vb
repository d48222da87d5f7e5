' Creates a Windows System Restore point through WMI, named with the text the user enters. The
' button click only locks the form and starts a timer. The timer tick does the WMI work, stepping
' the progress bar between blocking pauses. Each finishing path then stops the timer and
' re-enables the exit button and the link.
Imports System

Public Class frmmain

    ''' <summary>
    ''' The restore point is created later, in timrrestore_Tick, once the timer fires.
    ''' </summary>
    Private Sub btncreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncreate.Click

        btnexit.Enabled = False
        lblname.Enabled = False
        txtname.Enabled = False
        lblstatus.Visible = True
        lblstatus.Text = "Generating Restore Point, Please Wait"
        timrrestore.Enabled = True
        Me.Cursor = Cursors.WaitCursor

    End Sub

    ''' <summary>
    ''' Computes the factorial of Value recursively and sleeps three seconds once, at the zero base
    ''' case, so callers use it as a pause. For example, Restoring(10) recurses through 10, 9 and so
    ''' on down to 0, sleeps, and returns 3628800; the callers here discard that result.
    ''' </summary>
    Function Restoring(ByVal Value As Double) As Double

        If Value = 0 Then
            Restoring = 1
            System.Threading.Thread.Sleep(3000)
        Else
            Restoring = Value * Restoring(Math.Ceiling(Value - 1))
        End If

    End Function
    Private Sub timrrestore_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timrrestore.Tick

        Dim time As DateTime
        Dim objWMIService

        ' Taken at the start of the tick, so the success message shows when the attempt began, not
        ' when it finished.
        time = Now()


        Try
            objWMIService = GetObject("winmgmts:\\.\root\default:Systemrestore")


            ' When the object is Nothing, nothing on the form changes and the timer keeps firing.
            If objWMIService IsNot Nothing Then

                lblstatus.Text = "Generating Restore Point, Please Wait)"
                ' Each Restoring call blocks the UI thread for about three seconds.
                Restoring(10)
                Progress.Value = 33
                Me.Cursor = Cursors.WaitCursor
                lblstatus.Text = "Generating Restore Point, Please Wait"
                Restoring(20)
                Progress.Value = 66
                Me.Cursor = Cursors.WaitCursor

                ' Only a return value of 0 counts as success; any other value takes the error
                ' branch.
                If objWMIService.CreateRestorePoint(txtname.Text, 12, 100) = 0 Then

                    lblstatus.Text = "Generating Restore Point, Please Wait"
                    Restoring(30)
                    Progress.Value = 100
                    lblstatus.Text = "Restore Point successfully generated at " & time.ToShortTimeString
                    Me.Cursor = Cursors.Default
                    btnexit.Enabled = True
                    lnktwc.Enabled = True
                    timrrestore.Enabled = False
                    lblname.Enabled = True
                    txtname.Enabled = True
                Else
                    lblstatus.Text = "Error creating a Restore Point. Check your settings and try again"
                    ' Unlike the success path, the name label and box stay disabled after a
                    ' failure.
                    lblname.Enabled = False
                    txtname.Enabled = False
                    btnexit.Enabled = True
                    Me.Cursor = Cursors.Default
                    timrrestore.Enabled = False
                    Progress.Value = 0
                    lnktwc.Enabled = True
                End If
            End If
        Catch

            ' Any exception from GetObject or CreateRestorePoint lands here and is reported as
            ' System Restore being disabled.
            lblstatus.Text = "System Restore is currently Disabled, Enable System Restore to use this program"
            lblname.Enabled = False
            txtname.Enabled = False
            Me.Cursor = Cursors.Default
            btnexit.Enabled = True
            timrrestore.Enabled = False
            Progress.Value = 0
            lnktwc.Enabled = True
        End Try
    End Sub

    Private Sub lnktwc_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnktwc.LinkClicked
        System.Diagnostics.Process.Start("http://www.publisher.example/")

    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Clicking the box clears the typed name and hides the status label.
    ''' </summary>
    Private Sub txtname_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.Click
        txtname.Text = ""
        lblstatus.Visible = False
    End Sub

    Private Sub txtname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.TextChanged

    End Sub

End Class
