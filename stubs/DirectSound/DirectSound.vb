' Stand-in for Managed DirectX's DirectSound, the sound card; none is reached here. The capture
' device reads raw PCM bytes from the file named by the environment variable DIRECTSOUND_CAPTURE,
' and playing a buffer appends its bytes to the file named by DIRECTSOUND_OUTPUT.
Namespace Microsoft.DirectX.DirectSound

    Public Enum WaveFormatTag
        Pcm = 1
    End Enum

    Public Enum LockFlag
        None
    End Enum

    Public Enum BufferPlayFlags
        [Default]
    End Enum

    Public Structure WaveFormat
        Public FormatTag As WaveFormatTag
        Public Channels As Short
        Public SamplesPerSecond As Integer
        Public AverageBytesPerSecond As Integer
        Public BlockAlign As Short
        Public BitsPerSample As Short
    End Structure

    Public Class BufferPositionNotify
    End Class

    Public Class Notify
    End Class

    Public Class Device
    End Class

    Public Class Capture
    End Class

    Public Class BufferDescription
        Public Format As WaveFormat
        Public BufferBytes As Integer
        Public ControlPositionNotify As Boolean
        Public ControlFrequency As Boolean
        Public ControlPan As Boolean
        Public ControlVolume As Boolean
    End Class

    Public Class CaptureBufferDescription
        Public Format As WaveFormat
        Public BufferBytes As Integer
    End Class

    Public Class Buffer

        Private Bytes() As Byte
        Private Position As Integer

        Public Sub New(ByVal desc As BufferDescription, ByVal parent As Device)
            ReDim Bytes(desc.BufferBytes - 1)
        End Sub

        Public Sub Write(ByVal bufferStartingLocation As Integer, ByVal data As Stream, ByVal numberBytesToWrite As Integer, ByVal flags As LockFlag)
            data.Read(Bytes, bufferStartingLocation, numberBytesToWrite)
        End Sub

        Public Sub SetCurrentPosition(ByVal newPosition As Integer)
            Position = newPosition
        End Sub

        ' Sends the bytes from the play position to the end to the output file.
        Public Sub Play(ByVal priority As Integer, ByVal flags As BufferPlayFlags)
            Dim fileName As String = Environment.GetEnvironmentVariable("DIRECTSOUND_OUTPUT")
            If fileName = "" Then Exit Sub
            SyncLock GetType(Buffer)
                Using output As New FileStream(fileName, FileMode.Append)
                    output.Write(Bytes, Position, Bytes.Length - Position)
                End Using
            End SyncLock
        End Sub
    End Class

    Public Class CaptureBuffer

        Private Bytes() As Byte
        Private m_Capturing As Boolean

        Public Sub New(ByVal desc As CaptureBufferDescription, ByVal parent As Capture)
            ReDim Bytes(desc.BufferBytes - 1)
        End Sub

        Public ReadOnly Property Capturing() As Boolean
            Get
                Return m_Capturing
            End Get
        End Property

        ' Fills the buffer from the start of the capture file, silence past its end. Without looping,
        ' capturing stops as soon as the buffer is full.
        Public Sub Start(ByVal looping As Boolean)
            Array.Clear(Bytes, 0, Bytes.Length)
            Dim fileName As String = Environment.GetEnvironmentVariable("DIRECTSOUND_CAPTURE")
            If fileName <> "" AndAlso File.Exists(fileName) Then
                Dim captured() As Byte = File.ReadAllBytes(fileName)
                Array.Copy(captured, Bytes, Math.Min(captured.Length, Bytes.Length))
            End If
            m_Capturing = looping
        End Sub

        Public Sub Read(ByVal bufferStartingLocation As Integer, ByVal data As Stream, ByVal numberBytesToRead As Integer, ByVal flags As LockFlag)
            data.Write(Bytes, bufferStartingLocation, numberBytesToRead)
        End Sub
    End Class
End Namespace
