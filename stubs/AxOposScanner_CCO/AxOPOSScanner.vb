' Stand-in for the ActiveX wrapper of the OPOS scanner control object, its service object and the scanner
' device, none of which can be had here (no COM, no device). The device is a folder named after the name
' passed to Open, under the folder that the environment variable OPOS_DEVICE_ROOT names. Its port is the
' text file port.txt there: each line appended while the device is claimed is one scan, "<type code> <label>".
' Its firmware is firmware.bin there, whose first line is "<model> <version>". Answers are OPOS result codes.
Namespace AxOposScanner_CCO

    Public Class _IOPOSScannerEvents_DataEventEvent
    End Class

    Public Class _IOPOSScannerEvents_DirectIOEventEvent
    End Class

    Public Class _IOPOSScannerEvents_ErrorEventEvent
    End Class

    Public Class _IOPOSScannerEvents_StatusUpdateEventEvent
        Public data As Integer

        Public Sub New(data As Integer)
            Me.data = data
        End Sub
    End Class

    Public Class AxOPOSScanner
        Inherits Control
        Implements ComponentModel.ISupportInitialize

        Private Const Success As Integer = 0, NotClaimed As Integer = 103, NoService As Integer = 104
        Private Const Illegal As Integer = 106, NoHardware As Integer = 107, NoExist As Integer = 109, Failure As Integer = 111
        Private Const StandInVersion As Integer = 1014000

        Public Event DataEvent(sender As Object, e As _IOPOSScannerEvents_DataEventEvent)
        Public Event StatusUpdateEvent(sender As Object, e As _IOPOSScannerEvents_StatusUpdateEventEvent)

        Private WithEvents portTimer As New Timer With {.Interval = 100}
        Private port As FileStream
        Private pending As String = ""
        Private openedName, deviceFolder As String
        Private ReadOnly scans As New Queue(Of KeyValuePair(Of Integer, String))
        Private scan As KeyValuePair(Of Integer, String)

        Public Sub New()
            ' The real control shows nothing at run time.
            Visible = False
        End Sub

        Public Property OcxState As AxHost.State
        Public Property DeviceEnabled As Boolean
        Public Property DataEventEnabled As Boolean
        Public Property AutoDisable As Boolean
        Public Property DecodeData As Boolean
        Public ReadOnly Property ControlObjectDescription As String = "OPOS Scanner stand-in control object"
        Public ReadOnly Property ControlObjectVersion As Integer = StandInVersion

        Public ReadOnly Property DeviceName As String
            Get
                Return If(deviceFolder Is Nothing, "", openedName & " (" & deviceFolder & ")")
            End Get
        End Property

        Public ReadOnly Property ServiceObjectDescription As String
            Get
                Return If(deviceFolder Is Nothing, "", "OPOS Scanner stand-in service object (device folder)")
            End Get
        End Property

        Public ReadOnly Property ServiceObjectVersion As Integer
            Get
                Return If(deviceFolder Is Nothing, 0, StandInVersion)
            End Get
        End Property

        Public ReadOnly Property ScanData As String
            Get
                Return scan.Value
            End Get
        End Property

        Public ReadOnly Property ScanDataLabel As String
            Get
                Return scan.Value
            End Get
        End Property

        Public ReadOnly Property ScanDataType As Integer
            Get
                Return scan.Key
            End Get
        End Property

        Public Function Open(name As String) As Integer
            Dim folder As String = Path.Combine(If(Environment.GetEnvironmentVariable("OPOS_DEVICE_ROOT"), ""), name)
            If Not Directory.Exists(folder) Then Return NoExist
            openedName = name
            deviceFolder = folder
            DecodeData = False
            Return Success
        End Function

        Public Function Close() As Integer
            ReleaseDevice()
            deviceFolder = Nothing
            Return Success
        End Function

        ''' <summary>Opens the port from its current end, so only lines appended from now on are scans.</summary>
        Public Function ClaimDevice(timeout As Integer) As Integer
            Dim portFile As String = Path.Combine(deviceFolder, "port.txt")
            If Not File.Exists(portFile) Then Return NoHardware
            port = New FileStream(portFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
            port.Seek(0, SeekOrigin.End)
            portTimer.Start()
            Return Success
        End Function

        Public Function ReleaseDevice() As Integer
            If port Is Nothing Then Return NotClaimed
            portTimer.Stop()
            port.Dispose()
            port = Nothing
            pending = ""
            scans.Clear()
            Return Success
        End Function

        ''' <summary>Queues the scans appended to the port, then delivers the oldest when data events are enabled.</summary>
        Private Sub PortTimer_Tick(sender As Object, e As EventArgs) Handles portTimer.Tick
            Dim bytes(CInt(port.Length - port.Position) - 1) As Byte
            port.Read(bytes, 0, bytes.Length)
            Dim lines() As String = (pending & System.Text.Encoding.UTF8.GetString(bytes)).Split(ControlChars.Lf)
            pending = lines(lines.Length - 1)
            For i As Integer = 0 To lines.Length - 2
                Dim fields() As String = lines(i).Trim().Split(New Char() {" "c}, 2)
                If DeviceEnabled AndAlso fields(0) <> "" Then
                    scans.Enqueue(New KeyValuePair(Of Integer, String)(CInt(Val(fields(0))), If(fields.Length > 1, fields(1), "")))
                    If AutoDisable Then DeviceEnabled = False
                End If
            Next
            If DataEventEnabled AndAlso scans.Count > 0 Then
                scan = scans.Dequeue()
                DataEventEnabled = False
                RaiseEvent DataEvent(Me, New _IOPOSScannerEvents_DataEventEvent())
            End If
        End Sub

        ''' <summary>Sets result to 1 older, 2 same, 3 newer, 4 different or 5 unknown: the file against the device.</summary>
        Public Function CompareFirmwareVersion(firmwareFileName As String, ByRef result As Integer) As Integer
            Dim deviceFirmware As String = Path.Combine(deviceFolder, "firmware.bin")
            If Not File.Exists(deviceFirmware) Then Return NoService
            Dim picked, own As Tuple(Of String, Version)
            Try
                picked = FirmwareHeader(firmwareFileName)
                own = FirmwareHeader(deviceFirmware)
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return Failure
            End Try
            If picked Is Nothing OrElse own Is Nothing Then
                result = 5
            ElseIf picked.Item1 <> own.Item1 Then
                result = 4
            Else
                result = 2 + Math.Sign(picked.Item2.CompareTo(own.Item2))
            End If
            Return Success
        End Function

        ''' <summary>The model and version on a firmware file's first line, or Nothing when it isn't of that form.</summary>
        Private Shared Function FirmwareHeader(firmwareFileName As String) As Tuple(Of String, Version)
            Dim firstLine As String
            Using reader As New StreamReader(firmwareFileName)
                firstLine = reader.ReadLine()
            End Using
            Dim header() As String = If(firstLine, "").Trim().Split(" "c)
            Dim parsed As Version = Nothing
            Return If(header.Length = 2 AndAlso Version.TryParse(header(1), parsed), Tuple.Create(header(0), parsed), Nothing)
        End Function

        ''' <summary>Copies the file over the device's firmware in tenths, reporting 2100 + the percent done.</summary>
        Public Function UpdateFirmware(firmwareFileName As String) As Integer
            Dim result As Integer
            Dim compared As Integer = CompareFirmwareVersion(firmwareFileName, result)
            If compared <> Success Then Return compared
            If result > 3 Then Return Illegal
            Dim image() As Byte = File.ReadAllBytes(firmwareFileName)
            Using target As New FileStream(Path.Combine(deviceFolder, "firmware.bin"), FileMode.Create)
                For percent As Integer = 10 To 100 Step 10
                    Dim start As Integer = image.Length * (percent - 10) \ 100
                    target.Write(image, start, image.Length * percent \ 100 - start)
                    RaiseEvent StatusUpdateEvent(Me, New _IOPOSScannerEvents_StatusUpdateEventEvent(2100 + percent))
                Next
            End Using
            Return Success
        End Function

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                ReleaseDevice()
                portTimer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
