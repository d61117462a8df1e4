''' <summary>
''' Drives the connection and drum forms in-process, pointing the Wiimote and sound libraries at
''' temporary files through the WIIMOTES, DIRECTSOUND_CAPTURE and DIRECTSOUND_OUTPUT environment
''' variables. Lines appended to the WIIMOTES file become accelerometer readings, and each play
''' appends its bytes to the output file, whose length then counts plays. Connect pairs two Wiimotes
''' and clicks, DrumScreen waits for the drum form that opens, and WaitFor pumps messages so the
''' forms' timers can tick meanwhile.
''' </summary>
Public Class DrumTests

    ' Pumps the forms' messages, as the running program does, until the condition holds or 5 s pass.
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim timeout As Date = Now.AddSeconds(5)
        ' The condition is checked before pumping; on timeout this returns without failing,
        ' leaving the caller's assertion to report it.
        Do Until condition() OrElse Now > timeout
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Pairs two Wiimotes in a new WIIMOTES file and presses the connection screen's button.
    Private Shared Function Connect(ByVal wiimotes As String) As frmTestConnection
        ' First line: two Wiimotes paired, with no readings yet.
        File.WriteAllText(wiimotes, "2" & vbLf)
        Environment.SetEnvironmentVariable("WIIMOTES", wiimotes)
        Dim connection As New frmTestConnection()
        connection.Show()
        connection.btnTestConnection.PerformClick()
        Return connection
    End Function

    ' Waits for the drum screen that this connection screen opens.
    Private Shared Function DrumScreen(ByVal connection As frmTestConnection) As frmWiiDrums
        Dim drums As frmWiiDrums = Nothing
        WaitFor(Function()
                    ' Matched by FormTestConnection so only the drum form opened by this
                    ' connection screen counts.
                    drums = Application.OpenForms.OfType(Of frmWiiDrums)().SingleOrDefault(Function(f) f.FormTestConnection Is connection)
                    Return drums IsNot Nothing
                End Function)
        Return drums
    End Function

    ' Presses the connection screen's button and closes the error message that it shows with this caption.
    Private Shared Sub PressAndCloseError(ByVal connection As frmTestConnection, ByVal caption As String)
        Dim shown As Boolean = False
        ' The click returns only once its message closes, so this timer, ticking in that message's
        ' own loop, must be running first.
        Dim closer As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    For Each message As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Text = caption).ToList()
                                        shown = True
                                        message.Close()
                                    Next
                                End Sub
        connection.btnTestConnection.PerformClick()
        ' Disposing stops the timer so it closes no later window with this caption.
        closer.Dispose()
        Assert.True(shown)
    End Sub

    <Fact>
    Public Sub ConnectingTwoWiimotesOpensTheDrumScreenAndClosingItClosesTheConnectionScreen()
        Dim connection As frmTestConnection = Connect(Path.GetTempFileName())
        Assert.Equal("Status: Two Wiimotes Connected", connection.lblStatus.Text)
        Assert.Equal(100, connection.ProgressBar.Value)

        Dim started As Date = Now
        Dim drums As frmWiiDrums = DrumScreen(connection)
        ' The drum screen must appear between 1 and 3 seconds after the connection succeeds.
        Assert.InRange((Now - started).TotalSeconds, 1, 3)
        Assert.Equal(2, drums.Wiimote_Collection.Count)
        Assert.False(connection.Visible)

        drums.Close()
        ' Closing the drum form closes the connection screen too, which disposes it.
        Assert.True(connection.IsDisposed)
    End Sub

    <Fact>
    Public Sub AFailedConnectionStopsTryingAndLeavesNoWiimoteConnected()
        ' The new temporary file is empty, so no Wiimote is paired.
        Dim wiimotes As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("WIIMOTES", wiimotes)
        Dim connection As New frmTestConnection()
        connection.Show()
        PressAndCloseError(connection, "Wiimote not found error")
        Assert.False(connection.tmrProgressBar.Enabled)

        ' Wiimote 2 is out of range: Wiimote 1, already connected, is disconnected again.
        File.WriteAllText(wiimotes, "2" & vbLf & "2 off" & vbLf)
        ' Captures the command lines that each Wiimote prints.
        Dim printed As New StringWriter()
        Console.SetOut(printed)
        PressAndCloseError(connection, "Wiimote error")
        Assert.False(connection.tmrProgressBar.Enabled)
        Assert.Equal("Status: Not Connected To Wiimote", connection.lblStatus.Text)
        Assert.Contains("Wiimote 1: Disconnect", printed.ToString())
        connection.Close()
    End Sub

    <Fact>
    Public Sub EachStrikeOfAWiimotePlaysTheRecordedSoundOnce()
        ' 120000 seeded random bytes, more than one play sends, so the output shows that each play
        ' sends exactly the first 100000.
        Dim captured(119999) As Byte
        Dim random As New Random(1)
        random.NextBytes(captured)
        Dim capture As String = Path.GetTempFileName()
        File.WriteAllBytes(capture, captured)
        Dim output As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("DIRECTSOUND_CAPTURE", capture)
        Environment.SetEnvironmentVariable("DIRECTSOUND_OUTPUT", output)
        Dim wiimotes As String = Path.GetTempFileName()
        Dim drums As frmWiiDrums = DrumScreen(Connect(wiimotes))

        ' A second recording replaces the first.
        drums.btnRecordDrumSound.PerformClick()
        drums.btnRecordDrumSound.PerformClick()
        ' Wiimote 1 at Z 2.5 plays once: 100000 bytes.
        File.AppendAllText(wiimotes, "1 0 0 2.5" & vbLf)
        WaitFor(Function() New FileInfo(output).Length >= 100000)
        Assert.Equal(captured.Take(100000).ToArray(), File.ReadAllBytes(output))

        ' Still at 2 g or more, then under 2 g: nothing. Wiimote 2 swings: it plays again.
        File.AppendAllText(wiimotes, "1 0 0 2.5" & vbLf & "1 0 0 1.9" & vbLf & "2 0 0 2" & vbLf)
        WaitFor(Function() New FileInfo(output).Length >= 200000)
        ' Leaves time for any extra play to land before the exact length is checked.
        Threading.Thread.Sleep(500)
        Assert.Equal(200000, New FileInfo(output).Length)
        drums.Close()
    End Sub

End Class
