' Stand-in for WiimoteLib, the library that talks to Wiimotes over Bluetooth; no Wiimote is reached
' here. The file named by the environment variable WIIMOTES plays the device: its first line is the
' number of paired Wiimotes, and each later line "N X Y Z" is one accelerometer reading, in g, of
' Wiimote N (1 is the first). A line "N off" puts Wiimote N out of range: it fails to connect. Each
' command that a Wiimote receives is printed to standard output.
Namespace WiimoteLib

    Public Enum ExtensionType
        None
        Nunchuk
        BalanceBoard
    End Enum

    Public Enum InputReport
        IRAccel
    End Enum

    Public Class WiimoteException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class WiimoteNotFoundException
        Inherits WiimoteException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class Point3F
        Public X As Single
        Public Y As Single
        Public Z As Single
    End Class

    Public Class AccelState
        Public Values As New Point3F
    End Class

    Public Class WiimoteState
        Public ExtensionType As ExtensionType = ExtensionType.None
        Public AccelState As New AccelState
    End Class

    Public Class WiimoteChangedEventArgs
        Inherits EventArgs
        Public WiimoteState As WiimoteState
    End Class

    Public Class Wiimote

        Public Event WiimoteChanged As EventHandler(Of WiimoteChangedEventArgs)
        Public WiimoteState As New WiimoteState
        Private Number As Integer
        Private FileName As String
        Private Disconnected As Boolean

        Friend Sub New(ByVal pNumber As Integer, ByVal pFileName As String)
            Number = pNumber
            FileName = pFileName
        End Sub

        Public Sub Connect()
            Console.WriteLine("Wiimote " & Number & ": Connect")
            If File.ReadLines(FileName).Contains(Number & " off") Then Throw New WiimoteException("Wiimote " & Number & " is out of range.")
        End Sub

        Public Sub Disconnect()
            Console.WriteLine("Wiimote " & Number & ": Disconnect")
            Disconnected = True
        End Sub

        Public Sub SetLEDs(ByVal leds As Integer)
            Console.WriteLine("Wiimote " & Number & ": SetLEDs " & leds)
        End Sub

        Public Sub SetReportType(ByVal type As InputReport, ByVal continuous As Boolean)
            Console.WriteLine("Wiimote " & Number & ": SetReportType " & type.ToString() & ", continuous " & continuous)
            If continuous Then
                Dim reader As New Thread(AddressOf ReadReports)
                reader.IsBackground = True
                reader.Start()
            End If
        End Sub

        ' Follows the file, lines appended later included, and reports each reading of this Wiimote.
        Private Sub ReadReports()
            Using reader As New StreamReader(New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                reader.ReadLine()
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then
                        Thread.Sleep(20)
                        Continue Do
                    End If
                    Dim fields() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If fields.Length = 4 AndAlso Val(fields(0)) = Number Then
                        WiimoteState.AccelState.Values.X = CSng(Val(fields(1)))
                        WiimoteState.AccelState.Values.Y = CSng(Val(fields(2)))
                        WiimoteState.AccelState.Values.Z = CSng(Val(fields(3)))
                        RaiseEvent WiimoteChanged(Me, New WiimoteChangedEventArgs With {.WiimoteState = WiimoteState})
                    End If
                Loop Until Disconnected
            End Using
        End Sub
    End Class

    Public Class WiimoteCollection
        Inherits System.Collections.ObjectModel.Collection(Of Wiimote)

        Public Sub FindAllWiimotes()
            Dim fileName As String = Environment.GetEnvironmentVariable("WIIMOTES")
            Dim count As Integer = 0
            If fileName <> "" AndAlso File.Exists(fileName) Then count = CInt(Val(File.ReadLines(fileName).FirstOrDefault()))
            If count = 0 Then Throw New WiimoteNotFoundException("No paired Wiimote was found.")
            For number As Integer = 1 To count
                Add(New Wiimote(number, fileName))
            Next
        End Sub
    End Class
End Namespace
