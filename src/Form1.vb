' Drives an OPOS scanner control from a Windows form through open, claim and enable, then scanning
' and firmware work, and back through disable, release and close. Each handler switches which
' buttons are usable, so the user has to follow that order in both directions. Scanned labels come
' in through the data event, which shows the text and a name for its symbology code. A firmware
' file picked in the file dialog is kept in a shared field that both the compare and update
' handlers use. During a download, status-update events drive the progress bar, and every device
' call's return code goes into one shared field where zero means success.
Imports AxOposScanner_CCO
Public Class Form1

    ''' <summary>
    ''' Holds the last message-box answer; only the firmware update handler reads it back, for its
    ''' Yes/No confirmation and its completion box.
    ''' </summary>
    Dim response As MsgBoxResult
    ''' <summary>
    ''' Path of the chosen .bin firmware. It stays Nothing until a file is picked, and the compare
    ''' and update handlers still catch that case because VB string equality treats Nothing as equal
    ''' to "".
    ''' </summary>
    Dim filename As String
    ''' <summary>
    ''' CompareFirmwareVersion fills this with a code that the compare handler turns into a message
    ''' for the values 1 to 5.
    ''' </summary>
    Dim Result As Integer
    ''' <summary>
    ''' Return code of the most recent device call, shared by all handlers. Zero counts as success
    ''' everywhere, and the firmware handlers give 104 and 112 messages of their own.
    ''' </summary>
    Dim AxResult As Integer
    Dim percent As Integer


    Private Sub Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open.Click
        ' If Open fails, no button changes state, so Open stays usable for another try.
        AxResult = AxOPOSScanner1.Open("IXLERAScanner")
        If AxResult = 0 Then
            Open.Enabled = False
            Close.Enabled = True
            Claimed.Enabled = True
            ' These lines append to the designer's captions. Close_Click puts the bare captions
            ' back, so opening again after a close doesn't stack text.
            SoFilename.Text = SoFilename.Text + "  " + AxOPOSScanner1.DeviceName()
            SoDescription.Text = SoDescription.Text + "  " + AxOPOSScanner1.ServiceObjectDescription()
            SoVersion.Text = SoVersion.Text + "  " + CStr(AxOPOSScanner1.ServiceObjectVersion())
            SoCopyright.Text = SoCopyright.Text + "IXLERA Information Co., Ltd.  All rights reserved."
            dStatus.Text = "Done opening scanner."
        Else
            response = MsgBox("Service Object Open Failure", MsgBoxStyle.OkOnly, "Open Scanner")
        End If
        ' The progress bar range is set on every Open attempt, whether or not it succeeded, and
        ' the status-update handler relies on this 0 to 100 range.
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100
    End Sub

    Private Sub Claimed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Claimed.Click
        ' Waits up to 5000 milliseconds for exclusive access. Success locks Close, so the device
        ' has to be released before it can be closed.
        AxResult = AxOPOSScanner1.ClaimDevice(5000)
        If AxResult = 0 Then
            Enable.Enabled = True
            Release.Enabled = True
            Close.Enabled = False
            Claimed.Enabled = False
            ' The device is enabled here, right after the claim. The Enable button enables it again
            ' after Disable or an auto-disable, and unlocks the controls.
            AxOPOSScanner1.DeviceEnabled = True
            dStatus.Text = "Scanner claimed."
        Else
            response = MsgBox("Com port Open Failure", MsgBoxStyle.OkOnly, "Claimed")
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Control object properties are read at load time, before any Open. Service object details
        ' are filled in only after a successful Open.
        CoFilename.Text = CoFilename.Text + "  " + AxOPOSScanner1.ProductName()
        CoDescription.Text = CoDescription.Text + "  " + AxOPOSScanner1.ControlObjectDescription()
        CoVersion.Text = CoVersion.Text + "  " + CStr(AxOPOSScanner1.ControlObjectVersion())
        CoCopyright.Text = CoCopyright.Text + "  Copyright (c) RCS-Dayton"
        AxOPOSScanner1.BeginInit()
        dStatus.Text = "Closed"

    End Sub

    Private Sub AxOPOSScanner1_DataEvent(ByVal sender As Object, ByVal e As _IOPOSScannerEvents_DataEventEvent) Handles AxOPOSScanner1.DataEvent
        Dim ScanData, ScanType As String

        ' With DecodeData on, the label text comes without its header bytes; otherwise the raw
        ' scan data is shown as received.
        If AxOPOSScanner1.DecodeData Then
            ScanData = AxOPOSScanner1.ScanDataLabel()
        Else
            ScanData = AxOPOSScanner1.ScanData()
        End If
        dData.Text = ScanData
        ' Any code not listed below leaves this "0" as the shown type.
        ScanType = "0"
        ' The codes map one-to-one to names. For example, 104 shows "JAN 13/EAN 13", while an
        ' unlisted value such as 130 falls through every case and shows "0".
        Select Case AxOPOSScanner1.ScanDataType()
            Case 101
                ScanType = "UPCA"
            Case 102
                ScanType = "UPCE"
            Case 103
                ScanType = "JAN 8/EAN 8"
            Case 104
                ScanType = "JAN 13/EAN 13"
            Case 105
                ScanType = "Discrete 2 of 5"
            Case 106
                ScanType = "Interleaved 2 of 5"
            Case 107
                ScanType = "Codabar"
            Case 108
                ScanType = "Code 39"
            Case 109
                ScanType = "Code 93"
            Case 110
                ScanType = "Code 128"
            Case 111
                ScanType = "UPC-A with Supplemental"
            Case 112
                ScanType = "UPC-E with Supplemental"
            Case 113
                ScanType = "UPC-D1"
            Case 114
                ScanType = "UPC-D2"
            Case 115
                ScanType = "UPC-D3"
            Case 116
                ScanType = "UPC-D4"
            Case 117
                ScanType = "UPC-D5"
            Case 118
                ScanType = "EAN 8 with Supplemental"
            Case 119
                ScanType = "EAN 13 with Supplemental"
            Case 120
                ScanType = "EAN 128"
            Case 121
                ScanType = "OCR A"
            Case 122
                ScanType = "OCR B"
            Case 131
                ScanType = "RSS14"
            Case 132
                ScanType = "RSS Expanded"
            Case 151
                ScanType = "Composite Component A"
            Case 152
                ScanType = "Composite Component B"
            Case 153
                ScanType = "Composite Component C"
            Case 201
                ScanType = "PDF 417"
            Case 202
                ScanType = "MAXICODE"
            Case 203
                ScanType = "DATAMATRIX"
            Case 204
                ScanType = "QRCODE"
            Case 205
                ScanType = "Micro QR Code"
            Case 206
                ScanType = "Aztec"
            Case 207
                ScanType = "Micro PDF 417"
            Case 501
                ScanType = "Other"
            Case 0
                ScanType = "Unknown"
        End Select

        dType.Text = ScanType
    End Sub

    Private Sub AxOPOSScanner1_DirectIOEvent(ByVal sender As Object, ByVal e As _IOPOSScannerEvents_DirectIOEventEvent)

    End Sub

    Private Sub AxOPOSScanner1_ErrorEvent(ByVal sender As Object, ByVal e As _IOPOSScannerEvents_ErrorEventEvent)

    End Sub

    Private Sub AxOPOSScanner1_StatusUpdateEvent(ByVal sender As Object, ByVal e As _IOPOSScannerEvents_StatusUpdateEventEvent) Handles AxOPOSScanner1.StatusUpdateEvent
        ' The percentage is the status value minus 2100, so 2150 gives 50%. The progress bar
        ' accepts only 0 to 100, so any other result makes setting Value throw
        ' ArgumentOutOfRangeException.
        percent = e.data - 2100
        dStatus.Text = "Complete Downloading " + CStr(percent) + "%"
        ' Forces the status label to repaint now instead of waiting for the next paint message.
        Update()
        ProgressBar1.Value = percent
    End Sub

    Private Sub Enable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enable.Click
        ' Unlocks the scanning and firmware controls and locks Release, so the device has to be
        ' disabled before it can be released.
        AxOPOSScanner1.DeviceEnabled = True
        Enable.Enabled = False
        Release.Enabled = False
        Disable.Enabled = True
        Data_Event_Enable.Enabled = True
        Auto_Data_Event_Enable.Enabled = True
        Compare_Firmware_Version.Enabled = True
        Update_Firmware.Enabled = True
        Open_File.Enabled = True
        dStatus.Text = "Scanner enable."
    End Sub

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close.Click
        ' Resets the service object captions to their bare labels, ready for the next Open to
        ' append to.
        SoFilename.Text = "Filename:"
        SoDescription.Text = "Description:"
        SoVersion.Text = "Version:"
        SoCopyright.Text = "Copyright:"
        AxOPOSScanner1.Close()
        ' Only Open stays usable afterwards, which returns the form to its start-up button state.
        Open.Enabled = True
        Close.Enabled = False
        Claimed.Enabled = False
        dStatus.Text = "Closed."
    End Sub

    Private Sub Release_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Release.Click
        ' Only a zero result unlocks Close and Claim again; on failure the buttons stay as they
        ' were.
        AxResult = AxOPOSScanner1.ReleaseDevice()
        If AxResult = 0 Then
            Enable.Enabled = False
            Release.Enabled = False
            Close.Enabled = True
            Claimed.Enabled = True
            dStatus.Text = "Scanner released"
        Else
            response = MsgBox("Com port Close Failure", MsgBoxStyle.OkOnly, "Release")
        End If
        ' This runs whichever way the release went.
        AxOPOSScanner1.DeviceEnabled = False
    End Sub

    Private Sub Disable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Disable.Click
        Enable.Enabled = True
        Release.Enabled = True
        Disable.Enabled = False
        Data_Event_Enable.Enabled = False
        Auto_Data_Event_Enable.Enabled = False
        Compare_Firmware_Version.Enabled = False
        Update_Firmware.Enabled = False
        Open_File.Enabled = False
        ' Data events are switched off before the device itself is disabled.
        AxOPOSScanner1.DataEventEnabled = False
        AxOPOSScanner1.DeviceEnabled = False
        dStatus.Text = "Scanner disabled."
    End Sub

    Private Sub Data_Event_Enable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data_Event_Enable.Click
        ' Under UnifiedPOS the control clears DataEventEnabled when it delivers a data event, so
        ' this button has to be pressed again before each further scan.
        AxOPOSScanner1.DataEventEnabled = True
        dStatus.Text = "Ready to Scan."
    End Sub

    Private Sub Auto_Data_Event_Enable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Auto_Data_Event_Enable.CheckedChanged
        ' Under UnifiedPOS, AutoDisable True makes the device disable itself after each delivered
        ' label. Checking the box turns that off so the device stays enabled.
        If Auto_Data_Event_Enable.CheckState = CheckState.Checked Then
            AxOPOSScanner1.AutoDisable = False
            dStatus.Text = "Ready to Scan."
        Else
            AxOPOSScanner1.AutoDisable = True
            dStatus.Text = "Auto data event disable."
        End If
    End Sub

    Private Sub Open_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_File.Click
        ' Restricts the dialog to .bin files.
        OpenFileDialog1.Filter = "Binary(*.bin)|*.bin"
        ' Cancelling the dialog keeps any firmware path chosen earlier.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            filename = OpenFileDialog1.FileName
            dStatus.Text = "Firmware : " + filename
        End If
    End Sub

    Private Sub Compare_Firmware_Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Compare_Firmware_Version.Click
        ' This check catches both a never-set path and an empty one.
        If filename = "" Then
            dStatus.Text = "Please select a firmware."
            response = MsgBox("Please select a firmware.", MsgBoxStyle.OkOnly, "Compare Firmware")
        Else
            ' The return code only tells whether the comparison ran; the comparison itself comes
            ' back through Result.
            AxResult = AxOPOSScanner1.CompareFirmwareVersion(filename, Result)
            If AxResult = 0 Then
                Select Case Result
                    Case 1
                        dStatus.Text = "Compare Firmware Version Result : Older Firmware!"
                    Case 2
                        dStatus.Text = "Compare Firmware Version Result : Same Firmware!"
                    Case 3
                        dStatus.Text = "Compare Firmware Version Result : Newer Firmware!"
                    Case 4
                        dStatus.Text = "Compare Firmware Version Result : Different Firmware!"
                    Case 5
                        dStatus.Text = "Compare Firmware Version Result : Unknown Firmware!"
                    ' Any other value leaves the status text unchanged.
                    Case Else
                End Select
            ElseIf AxResult = 104 Then
                response = MsgBox("Compare Firmware No Support.", MsgBoxStyle.OkOnly, "Firmware Compare")
            Else
                response = MsgBox("Compare Firmware Failure.", MsgBoxStyle.OkOnly, "Firmware Compare")
            End If
        End If
    End Sub

    Private Sub Update_Firmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update_Firmware.Click
        ' Starts from the success code; answering No exits before this value is checked.
        AxResult = 0
        If filename = "" Then
            dStatus.Text = "Please select a firmware."
            response = MsgBox("Please select a firmware.", MsgBoxStyle.OkOnly, "Updata Firmware")
        Else
            ' The selected path is shown for confirmation before anything is sent to the device.
            response = MsgBox("Confirm firmware file " + filename + " to update.", MsgBoxStyle.YesNo, "Firmware Update Confirmation")
            If response = MsgBoxResult.Yes Then
                AxResult = AxOPOSScanner1.UpdateFirmware(filename)
            Else
                Exit Sub
            End If
            ' 104 and 112 each get their own message, and any other nonzero code is reported as a
            ' general download failure.
            If AxResult = 104 Then
                dStatus.Text = "Download Firmware No Support."
                response = MsgBox("Download Firmware No Support.", MsgBoxStyle.OkOnly, "Updata Firmware")
            ElseIf AxResult = 112 Then
                dStatus.Text = "Download Firmware Timeout."
                response = MsgBox("Download Firmware Timeout.", MsgBoxStyle.OkOnly, "Updata Firmware")
            ElseIf AxResult <> 0 Then
                dStatus.Text = "Firmware Download Failure."
                response = MsgBox("Firmware Download Failure.", MsgBoxStyle.OkOnly, "Updata Firmware")
            Else
                response = MsgBox("Firmware Download Complete.", MsgBoxStyle.OkOnly, "Updata Firmware")
                ' The progress bar is cleared only after the user dismisses the completion box, so
                ' the final percentage stays visible until then.
                If response = MsgBoxResult.Ok Then
                    ProgressBar1.Value = 0
                End If
            End If
        End If
    End Sub
End Class
