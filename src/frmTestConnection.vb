' Finds and connects Wiimotes when the test button is pressed, lights each one's LEDs by its
' position and switches every non-balance-board remote to IR plus accelerometer reports. Three
' timers share the form's state: the animation timer cycles the picture boxes from load until
' handoff, the progress timer animates the status text and bar while a search runs, and the close
' timer starts only after the whole collection connected. The close timer then passes the
' collection and this form to a new drum form and hides this one. On any failure the progress
' timer stops, the error is shown and the form stays open.
Imports WiimoteLib

Public Class frmTestConnection

    Dim wiimotecollection As WiimoteCollection

    ''' <summary>
    ''' Each side steps small, medium, big and back to small; one flag per side is true at a time,
    ''' and both sides advance together on every animation tick.
    ''' </summary>
    Private LeftSmall As Boolean = True
    Private LeftMedium As Boolean = False
    Private LeftBig As Boolean = False
    Private RightSmall As Boolean = True
    Private RightMedium As Boolean = False
    Private RightBig As Boolean = False

    ''' <summary>
    ''' Selects how many dots the connecting status text shows; one flag is true at a time.
    ''' </summary>
    Private Status1 As Boolean = True
    Private Status2 As Boolean = False
    Private Status3 As Boolean = False
    ''' <summary>
    ''' Counts close-timer ticks so the handoff waits one full tick after a successful connection.
    ''' </summary>
    Private CloseForm As Integer = 0

    Private Sub frmTestConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        tmrAnimation.Enabled = True
    End Sub

    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click

        tmrProgressBar.Enabled = True

        ' A new collection is built on every click, and it is this collection that is later handed
        ' to the drum form.
        wiimotecollection = New WiimoteCollection
        ' Passed to SetLEDs and used for the status text: 1 gives the one-remote message, and any
        ' later remote gives the two-remote message.
        Dim index As Integer = 1

        Try
            ' Each catch stops the progress timer before the message box so the status text stops
            ' cycling; the more specific Wiimote exceptions are caught ahead of the general one.
            wiimotecollection.FindAllWiimotes()
        Catch wnfex As WiimoteNotFoundException
            tmrProgressBar.Enabled = False
            MessageBox.Show(wnfex.Message, "Wiimote not found error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch wex As WiimoteException
            tmrProgressBar.Enabled = False
            MessageBox.Show(wex.Message, "Wiimote error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception
            tmrProgressBar.Enabled = False
            MessageBox.Show(ex.Message, "Unknown error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Try
            For Each wm As Wiimote In wiimotecollection
                wm.Connect()
                wm.SetLEDs(index)
                If index = 1 Then
                    lblStatus.Text = "Status: One Wiimote Connected"
                Else : lblStatus.Text = "Status: Two Wiimotes Connected"
                End If
                ' Balance boards keep their default report type; other remotes are asked for IR
                ' and accelerometer data, with True requesting continuous reports.
                If wm.WiimoteState.ExtensionType <> ExtensionType.BalanceBoard Then wm.SetReportType(InputReport.IRAccel, True)
                If wm.WiimoteState.ExtensionType = ExtensionType.Nunchuk Then
                End If
                index = index + 1
            Next
        Catch ex As Exception
            ' A remote that fails to connect leaves none connected.
            tmrProgressBar.Enabled = False
            For Each wm As Wiimote In wiimotecollection
                wm.Disconnect()
            Next
            lblStatus.Text = "Status: Not Connected To Wiimote"
            MessageBox.Show(ex.Message, "Wiimote error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The bar is filled and the close timer started only when every remote connected.
        ProgressBar.Value = 100
        tmrProgressBar.Enabled = False
        tmrClose.Enabled = True

    End Sub

    Private Sub tmrAnimation_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAnimation.Tick

        ' Each branch reads the flags before changing them. For example, in the medium step
        ' LeftSmall is already False and LeftMedium is True, so the small picture is hidden and
        ' the medium one is shown.
        If LeftSmall And RightSmall = True Then
            pbLeftSmall.Visible = LeftSmall
            pbLeftBig.Visible = LeftBig
            LeftSmall = False
            LeftMedium = True

            pbRightSmall.Visible = RightSmall
            pbRightBig.Visible = RightBig
            RightSmall = False
            RightMedium = True
        ElseIf LeftMedium And RightMedium = True Then
            pbLeftSmall.Visible = LeftSmall
            pbLeftMedium.Visible = LeftMedium
            LeftMedium = False
            LeftBig = True

            pbRightSmall.Visible = RightSmall
            pbRightMedium.Visible = RightMedium
            RightMedium = False
            RightBig = True
        ElseIf LeftBig And RightBig = True Then
            pbLeftMedium.Visible = LeftMedium
            pbLeftBig.Visible = LeftBig
            LeftBig = False
            LeftSmall = True

            pbRightMedium.Visible = RightMedium
            pbRightBig.Visible = RightBig
            RightBig = False
            RightSmall = True
        End If

    End Sub

    Private Sub tmrProgressBar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProgressBar.Tick

        ' Wrapping the bar back to zero lets PerformStep keep it looping for as long as the search
        ' runs.
        If ProgressBar.Value >= 100 Then
            ProgressBar.Value = 0
        End If

        If Status1 = True Then
            lblStatus.Text = "Status: Trying To Connect."
            Status1 = False
            Status2 = True
        ElseIf Status2 = True Then
            lblStatus.Text = "Status: Trying To Connect.."
            Status2 = False
            Status3 = True
        ElseIf Status3 = True Then
            lblStatus.Text = "Status: Trying To Connect..."
            Status3 = False
            Status1 = True
        End If

        ProgressBar.PerformStep()

    End Sub

    Private Sub tmrClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClose.Tick

        ' The first tick only raises CloseForm from 0 to 1. The second tick does the handoff and
        ' disables the timer, so the handoff happens once.
        If CloseForm = 1 Then
            tmrAnimation.Enabled = False
            Dim frmWiiDrums As New frmWiiDrums()
            frmWiiDrums.Wiimote_Collection = wiimotecollection
            frmWiiDrums.FormTestConnection = Me
            frmWiiDrums.Show()
            tmrClose.Enabled = False
            ' The form is hidden, not closed, so the reference given to the drum form stays
            ' usable.
            Me.Hide()
        End If
        CloseForm = CloseForm + 1

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

    End Sub

End Class
