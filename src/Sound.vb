' Records a fixed-length clip from the default capture device and plays it back through the
' default sound device. Sound's constructor builds everything in a fixed order: a 16-bit mono
' 22050 Hz PCM format, then a playback buffer and a capture buffer that share that format and the
' same 100000-byte size. Record fills the capture buffer once and moves it through a memory stream
' into the playback buffer. Play then replays that buffer from the start. RecordSound only holds
' capture state and the form it was created with.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound
Imports System.Threading
Public Class RecordSound

    Public Const NumberRecordNotifications As Integer = 16

    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so this holds NumberRecordNotifications + 2
    ''' entries, 18 in all.
    ''' </summary>
    Public PositionNotify(NumberRecordNotifications + 1) As BufferPositionNotify
    Public NotificationEvent As AutoResetEvent = Nothing
    Public applicationBuffer As CaptureBuffer = Nothing
    Private m_frmWiiDrums As frmWiiDrums
    Public CaptureDeviceGuid As Guid = Guid.Empty
    Public applicationDevice As Capture = Nothing
    Private FileName As String = String.Empty
    Public applicationNotify As Notify = Nothing
    Private NotifyThread As Thread = Nothing
    Private WaveFile As IO.FileStream = Nothing
    Private Writer As IO.BinaryWriter = Nothing
    Dim Path As String = String.Empty
    Public CaptureBufferSize As Integer = 0
    Public NextCaptureOffset As Integer = 0
    ' Variables used to monitor capture progress
    Private Recording As Boolean = False
    Public InputFormat As WaveFormat
    Dim SampleCount As Integer = 0
    Public NotifySize As Integer = 0
    Private Capturing As Boolean = False
    Public Property WiiDrums() As frmWiiDrums
        Set(ByVal value As frmWiiDrums)
            m_frmWiiDrums = value
        End Set
        Get
            Return m_frmWiiDrums
        End Get
    End Property
    Public Sub New(ByVal pfrmWiiDrums As frmWiiDrums)
        m_frmWiiDrums = pfrmWiiDrums
    End Sub
End Class
Partial Public Class Sound
    Dim device As Device
    Dim capture As Capture
    Dim buffer As Microsoft.DirectX.DirectSound.Buffer
    Dim bufferDesc As BufferDescription
    Dim captureBuffer As CaptureBuffer
    Dim waveFormat As WaveFormat
    Dim captureBuffDesc As CaptureBufferDescription
    Dim stream As System.IO.MemoryStream
    Dim streamBuffer As Byte = Nothing
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()
        ' The format must exist before either description, and the playback description must come
        ' before the capture description, which copies its size.
        CreateDevice()
        CreateWaveFormat()
        CreateBufferDescription()
        CreateBuffer()
        SetCooperativeLevel()
        CreateCapture()
        CreateCaptureDescription()
        CreateCaptureBuffer()
        CreateStreamBuffer()
        CreateStream()
    End Sub
    Private Sub CreateDevice()
        device = New Device()
    End Sub
    Private Sub CreateWaveFormat()
        waveFormat = New WaveFormat()
        waveFormat.FormatTag = WaveFormatTag.Pcm
        waveFormat.Channels = 1
        waveFormat.BitsPerSample = 16
        waveFormat.SamplesPerSecond = 22050
        ' One 16-bit channel gives 2 bytes per sample frame, so the next line yields 2 * 22050 =
        ' 44100 bytes per second.
        waveFormat.BlockAlign = CShort(waveFormat.Channels * waveFormat.BitsPerSample / 8)
        waveFormat.AverageBytesPerSecond = waveFormat.BlockAlign * waveFormat.SamplesPerSecond
    End Sub
    Private Sub CreateBuffer()
        buffer = New Microsoft.DirectX.DirectSound.Buffer(bufferDesc, device)
    End Sub
    Private Sub CreateBufferDescription()
        bufferDesc = New BufferDescription()
        bufferDesc.Format = waveFormat
        ' At 44100 bytes per second, 100000 bytes hold about 2.27 seconds, or 50000 samples.
        bufferDesc.BufferBytes = 100000
        bufferDesc.ControlPositionNotify = True
        bufferDesc.ControlFrequency = True
        bufferDesc.ControlPan = True
        bufferDesc.ControlVolume = True
    End Sub
    Private Sub SetCooperativeLevel()
    End Sub
    Private Sub CreateCapture()
        capture = New Capture()
    End Sub
    Private Sub CreateCaptureDescription()
        captureBuffDesc = New CaptureBufferDescription()
        captureBuffDesc.Format = waveFormat
        ' Matching sizes mean the data Record copies over fills the playback buffer exactly.
        captureBuffDesc.BufferBytes = bufferDesc.BufferBytes
    End Sub
    Private Sub CreateCaptureBuffer()
        captureBuffer = New CaptureBuffer(captureBuffDesc, capture)
    End Sub
    Private Sub CreateStream()
        stream = New System.IO.MemoryStream(streamBuffer)
    End Sub
    Private Sub CreateStreamBuffer()
        streamBuffer = Nothing
        Dim i As Integer = 0
        Do
            i += 1
        Loop While i < 100000
    End Sub
    Public Sub Record()
        ' Without looping, capture stops on its own once the buffer is full. The loop polls every
        ' 10 ms until then, blocking the caller for about the clip length.
        captureBuffer.Start(False)
        Do While captureBuffer.Capturing
            Thread.Sleep(10)
        Loop
        ' A new recording replaces the old one.
        stream.SetLength(0)
        captureBuffer.Read(0, stream, captureBuffDesc.BufferBytes, LockFlag.None)
        ' Rewinds after the read so the following Write takes the bytes from the start.
        stream.Position = 0
        buffer.Write(0, stream, CInt(stream.Length), LockFlag.None)
    End Sub
    Public Sub Play()
        ' Resetting the cursor makes each call replay from the beginning, and the default flags
        ' play once rather than looping.
        buffer.SetCurrentPosition(0)
        buffer.Play(0, BufferPlayFlags.Default)
    End Sub
End Class
