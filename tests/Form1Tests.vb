''' <summary>
''' Drives Form1 as a user does, against a device folder of the scanner stand-in: presses its buttons and
''' answers each message box that a press shows.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random folder under the temp path as the device root, so
    ''' tests never share a port or firmware file.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The folder itself is created only by the tests that need it; until then the scanner's Open
    ''' finds no directory and answers NoExist (109).
    ''' </summary>
    Private ReadOnly device As String = Path.Combine(root, "IXLERAScanner")
    Private ReadOnly form As New Form1()

    Public Sub New()
        Directory.CreateDirectory(root)
        ' Set before any button is pressed, because Open reads this variable on every call to
        ' build the device folder path.
        Environment.SetEnvironmentVariable("OPOS_DEVICE_ROOT", root)
        ' Show raises the form's Load, and DoEvents then handles the queued messages before any
        ' test reads a control.
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form goes first because the recursive delete below can fail on a file that something
        ' on the form still holds open.
        form.Dispose()
        Directory.Delete(root, True)
    End Sub

    Private Function Shown(name As String) As Control
        ' Find searches nested controls too; an unknown name gives an empty array, so indexing it
        ' throws.
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' Clicks the button, answers the first message box that it shows with answer and any later one with OK,
    ''' and returns the last box's text, or Nothing when none shows.
    ''' </summary>
    Private Function Press(name As String, Optional answer As DialogResult = DialogResult.OK) As String
        Dim boxText As String = Nothing
        Dim answered As New List(Of Form)
        ' PerformClick does not return while a modal box is up, so this timer ticks inside the
        ' box's own message loop and is the only thing that can close it.
        Using answerer As New Timer With {.Interval = 50}
            AddHandler answerer.Tick,
                Sub()
                    ' Boxes already answered stay in OpenForms until their ShowDialog unwinds, so
                    ' the list keeps each from being answered twice.
                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form AndAlso Not answered.Contains(f)).ToList()
                        boxText = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        ' Setting DialogResult ends the modal loop with that value; only the first
                        ' box gets the caller's answer, so an Update_Firmware confirmation can
                        ' take Yes or No while the result box after it takes OK.
                        box.DialogResult = If(answered.Count = 0, answer, DialogResult.OK)
                        answered.Add(box)
                    Next
                End Sub
            answerer.Start()
            DirectCast(Shown(name), Button).PerformClick()
        End Using
        ' PerformClick has run the whole click handler by now, so this is the text of the last box
        ' shown.
        Return boxText
    End Function

    ''' <summary>Lets the form run for up to two seconds, until the condition holds.</summary>
    Private Function WaitFor(condition As Func(Of Boolean)) As Boolean
        ' Polling with DoEvents lets the scanner's 100 ms port timer tick; a condition that never
        ' holds costs the full two seconds, which is how the tests show that a scan is not
        ' delivered.
        Dim deadline As Date = Date.Now.AddSeconds(2)
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    Private Sub Scan(ParamArray lines() As String)
        ' Every appended line ends in a newline, so the port timer reads it as a complete scan
        ' rather than keeping it as the unfinished last piece; Trim drops any carriage return.
        File.AppendAllLines(Path.Combine(device, "port.txt"), lines)
    End Sub

    Private Sub OpenClaimEnable()
        Directory.CreateDirectory(device)
        ' The port exists but is empty before Claimed, since claiming starts reading at its end.
        File.WriteAllText(Path.Combine(device, "port.txt"), "")
        ' The device reports model RX100 at 1.2.0, the baseline for every comparison below.
        File.WriteAllText(Path.Combine(device, "firmware.bin"), "RX100 1.2.0" & vbLf & "image")
        Assert.Null(Press("Open"))
        Assert.Equal("Done opening scanner.", Shown("dStatus").Text)
        Assert.Null(Press("Claimed"))
        Assert.Equal("Scanner claimed.", Shown("dStatus").Text)
        Press("Enable")
        Assert.Equal("Scanner enable.", Shown("dStatus").Text)
    End Sub

    Private Function Firmware(name As String, firstLine As String) As String
        Dim fileName As String = Path.Combine(root, name)
        ' The name on the second line makes images with the same header differ, so the copied
        ' firmware can be checked byte for byte.
        File.WriteAllText(fileName, firstLine & vbLf & name)
        Return fileName
    End Function

    Private Sub PickFirmware(fileName As String)
        ' Writes Form1's private field directly, so no file dialog has to be answered.
        GetType(Form1).GetField("filename", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, fileName)
    End Sub

    <Fact>
    Public Sub StartShowsClosedAndTheControlObject()
        Dim scanner As New AxOposScanner_CCO.AxOPOSScanner()
        Assert.Equal("Closed", Shown("dStatus").Text)
        Assert.EndsWith(scanner.ControlObjectDescription, Shown("CoDescription").Text)
        Assert.EndsWith(CStr(scanner.ControlObjectVersion), Shown("CoVersion").Text)
    End Sub

    <Fact>
    Public Sub OpenWithoutDeviceAndClaimWithoutPortShowTheirFailures()
        ' With no device folder, Open answers NoExist and the form reports the failure in a box.
        Assert.Equal("Service Object Open Failure", Press("Open"))
        Assert.Equal("Closed", Shown("dStatus").Text)
        Directory.CreateDirectory(device)
        Assert.Null(Press("Open"))
        Assert.Contains(device, Shown("SoFilename").Text)
        ' The folder exists but holds no port.txt, so ClaimDevice answers NoHardware (107).
        Assert.Equal("Com port Open Failure", Press("Claimed"))
        Assert.False(Shown("Enable").Enabled)
    End Sub

    <Fact>
    Public Sub ScansShowOnePerDataEventEnableUntilReleaseAndClose()
        OpenClaimEnable()
        Press("Data_Event_Enable")
        Assert.Equal("Ready to Scan.", Shown("dStatus").Text)
        Scan("104 4901234567894", "108 ABC-123")
        Assert.True(WaitFor(Function() Shown("dData").Text = "4901234567894"))
        Assert.Equal("JAN 13/EAN 13", Shown("dType").Text)
        ' Both scans were queued on one tick; delivering the first cleared DataEventEnabled, so
        ' the second waits in the queue until the next press.
        Assert.False(WaitFor(Function() Shown("dData").Text = "ABC-123"))
        Press("Data_Event_Enable")
        Assert.True(WaitFor(Function() Shown("dData").Text = "ABC-123"))
        Assert.Equal("Code 39", Shown("dType").Text)

        ' Checked keeps the device enabled after a scan; cleared disables it, so the scan after is dropped.
        Dim autoDataEvent As CheckBox = DirectCast(Shown("Auto_Data_Event_Enable"), CheckBox)
        autoDataEvent.Checked = True
        Assert.Equal("Ready to Scan.", Shown("dStatus").Text)
        Press("Data_Event_Enable")
        Scan("101 012345678905")
        Assert.True(WaitFor(Function() Shown("dType").Text = "UPCA"))
        autoDataEvent.Checked = False
        Assert.Equal("Auto data event disable.", Shown("dStatus").Text)
        Press("Data_Event_Enable")
        ' Both lines arrive on one tick: AutoDisable turns DeviceEnabled off right after the first
        ' is queued, so the loop skips the second.
        Scan("501 first", "501 dropped")
        Assert.True(WaitFor(Function() Shown("dData").Text = "first"))
        Press("Data_Event_Enable")
        Assert.False(WaitFor(Function() Shown("dData").Text = "dropped"))

        ' Disable drops what is scanned until Enable enables the device again, under the checkbox's choice.
        autoDataEvent.Checked = True
        Press("Disable")
        Assert.Equal("Scanner disabled.", Shown("dStatus").Text)
        Assert.False(Shown("Data_Event_Enable").Enabled)
        Scan("501 while disabled")
        Assert.False(WaitFor(Function() Shown("dData").Text = "while disabled"))
        Press("Enable")
        Press("Data_Event_Enable")
        Scan("501 second", "501 third")
        Assert.True(WaitFor(Function() Shown("dData").Text = "second"))
        Press("Data_Event_Enable")
        Assert.True(WaitFor(Function() Shown("dData").Text = "third"))
        Press("Disable")
        Assert.Null(Press("Release"))
        Assert.Equal("Scanner released", Shown("dStatus").Text)
        Press("Close")
        Assert.Equal("Closed.", Shown("dStatus").Text)
        Assert.Equal("Description:", Shown("SoDescription").Text)
        Assert.True(Shown("Open").Enabled)
    End Sub

    <Fact>
    Public Sub CompareFirmwareVersionAnswersEachResultAndFailure()
        OpenClaimEnable()
        Assert.Equal("Please select a firmware.", Press("Compare_Firmware_Version"))
        ' Versions compare field by field as numbers: 1.10 is newer than 1.2.0 because 10 > 2, and
        ' 1.1 is older; a header without a version does not parse, giving Unknown.
        For Each answer In {({"RX100 1.1", "Older"}), ({"RX100 1.2.0", "Same"}), ({"RX100 1.10", "Newer"}),
                            ({"ZX9 1.2.0", "Different"}), ({"RX100", "Unknown"})}
            PickFirmware(Firmware("firmware.bin", answer(0)))
            Assert.Null(Press("Compare_Firmware_Version"))
            Assert.Equal("Compare Firmware Version Result : " & answer(1) & " Firmware!", Shown("dStatus").Text)
        Next
        PickFirmware(Path.Combine(root, "missing.bin"))
        ' Opening a missing file throws an IOException, which CompareFirmwareVersion turns into
        ' Failure (111).
        Assert.Equal("Compare Firmware Failure.", Press("Compare_Firmware_Version"))
        File.Delete(Path.Combine(device, "firmware.bin"))
        PickFirmware(Firmware("newer.bin", "RX100 2.0"))
        ' The device's firmware.bin is checked first, so its absence answers NoService (104)
        ' whatever file was picked.
        Assert.Equal("Compare Firmware No Support.", Press("Compare_Firmware_Version"))
    End Sub

    <Fact>
    Public Sub UpdateFirmwareShowsProgressAndReplacesTheFirmware()
        OpenClaimEnable()
        Dim deviceFirmware As String = Path.Combine(device, "firmware.bin")
        Dim newer As String = Firmware("newer.bin", "RX100 1.3.0")
        PickFirmware(newer)
        ' Answering No leaves the device firmware as it was.
        Assert.Equal("Confirm firmware file " & newer & " to update.", Press("Update_Firmware", DialogResult.No))
        Assert.StartsWith("RX100 1.2.0", File.ReadAllText(deviceFirmware))

        Dim progress As New List(Of String)
        AddHandler Shown("dStatus").TextChanged, Sub(sender, e) progress.Add(Shown("dStatus").Text)
        Assert.Equal("Firmware Download Complete.", Press("Update_Firmware", DialogResult.Yes))
        ' UpdateFirmware raises ten status updates, 2110 through 2200, one after each tenth
        ' written; only the first and last texts shown are checked.
        Assert.Equal({"Complete Downloading 10%", "Complete Downloading 100%"}, {progress(0), progress.Last()})
        Assert.Equal(0, DirectCast(Shown("ProgressBar1"), ProgressBar).Value)
        Assert.Equal(File.ReadAllText(newer), File.ReadAllText(deviceFirmware))
        Press("Compare_Firmware_Version")
        Assert.Equal("Compare Firmware Version Result : Same Firmware!", Shown("dStatus").Text)

        PickFirmware(Firmware("different.bin", "ZX9 1.3.0"))
        ' A different model compares as 4, above 3, so UpdateFirmware returns Illegal (106) before
        ' opening the target file.
        Assert.Equal("Firmware Download Failure.", Press("Update_Firmware", DialogResult.Yes))
        File.Delete(deviceFirmware)
        ' The NoService answer from the comparison is passed back unchanged by UpdateFirmware.
        Assert.Equal("Download Firmware No Support.", Press("Update_Firmware", DialogResult.Yes))
    End Sub
End Class
