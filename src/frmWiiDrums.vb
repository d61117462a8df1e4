Imports WiimoteLib

Public Class frmWiiDrums

    Private m_WiimoteCollection As WiimoteCollection
    Private m_frmTestConnection As frmTestConnection
    Dim sound As Sound

    ' Whether each Wiimote's last reading was 2 g or more, so that one swing plays once.
    Private Striking As New Dictionary(Of Wiimote, Boolean)

    ''' <summary>
    ''' Must be set before Load, which subscribes to each Wiimote in it.
    ''' </summary>
    Public Property Wiimote_Collection() As WiimoteCollection
        Set(ByVal value As WiimoteCollection)
            m_WiimoteCollection = value
        End Set
        Get
            Return m_WiimoteCollection
        End Get
    End Property

    ''' <summary>
    ''' The tests find the drum screen by matching this property.
    ''' </summary>
    Public Property FormTestConnection() As frmTestConnection
        Set(ByVal value As frmTestConnection)
            m_frmTestConnection = value
        End Set
        Get
            Return m_frmTestConnection
        End Get
    End Property

    ''' <summary>
    ''' Sound exists before any handler is attached, and each Wiimote gets a False entry so its
    ''' first lookup in wm_WiimoteChanged finds a key.
    ''' </summary>
    Private Sub frmWiiDrums_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        sound = New Sound()
        For Each wm As Wiimote In m_WiimoteCollection
            Striking.Add(wm, False)
            AddHandler wm.WiimoteChanged, AddressOf wm_WiimoteChanged
        Next
    End Sub

    ''' <summary>
    ''' Runs on the Wiimote's reading thread. Only Z counts, and only a rise to 2 g or more plays:
    ''' readings 2.5, 2.5, 1.9, 2 play at the first 2.5 and at the 2.
    ''' </summary>
    Private Sub wm_WiimoteChanged(ByVal sender As Object, ByVal e As WiimoteChangedEventArgs)
        Dim Strike As Boolean = e.WiimoteState.AccelState.Values.Z >= 2
        If Strike And Not Striking(sender) Then sound.Play()
        Striking(sender) = Strike
    End Sub

    Private Sub btnRecordDrumSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecordDrumSound.Click
        sound.Record()
    End Sub

    Private Sub frmWiiDrums_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The hidden connection screen is the main form: closing it ends the program.
        m_frmTestConnection.Close()
    End Sub

End Class
