' Runs a setup wizard for a USB brake controller reached through HidDevice. One button opens the
' device and the other reads its stored settings into three dialog forms, steps the user through
' them and writes the edited settings back. Reads and writes go through
' ExchangeInputAndOutputReports in numbered steps 2 to 10. In each report, byte 0 names the step
' and byte 1 holds a length that counts the two header bytes; 16-bit numbers travel low byte
' first. The Setup handler depends on the Connect handler having left a connected device in the
' shared myHidDevice field.
Option Explicit On

Public Class FrmWizardBrakeType
    ''' <summary>
    ''' Shared between the two button handlers. It stays Nothing until Connect has been clicked, and
    ''' after a failed connect it holds an object whose Connected is False, which the Setup guards
    ''' reject.
    ''' </summary>
    Private myHidDevice As HidDevice

    ''' <summary>
    ''' States of the wizard loop in ButtonSetupWizard_Click; the current value decides which dialog
    ''' ShowDialog opens next.
    ''' </summary>
    Private Enum WizardScreens
        IdentificationScreen
        BrakeTypeScreen
        AxleLoadScreen
    End Enum

    ''' <summary>
    ''' Leaves Setup enabled only when the device reports a connection; otherwise it puts both
    ''' buttons back to their starting state so the user can click Connect again.
    ''' </summary>
    Private Sub ButtonConnectBrakeController_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConnectBrakeController.Click

        ' Disable button to prevent other mouse clicks (PS3 games controller shows up as multiple devices when connected via USB and Bluetooth)
        ButtonConnectBrakeController.Enabled = False
        ' Setup is enabled before the connection result is known, and the check below disables it
        ' again when the device is not connected.
        ButtonSetupWizard.Enabled = True

        ' The device is chosen by the two fixed numbers passed to HidDevice; whether it opened is
        ' read from Connected below.
        myHidDevice = New HidDevice(1155, 22352)

        If myHidDevice Is Nothing Then
            Exit Sub
        End If

        ' When not connected, myHidDevice keeps the unconnected object, and a later Setup click is
        ' turned away by its Connected guard.
        If Not myHidDevice.Connected Then
            ' Re-enable button
            ButtonConnectBrakeController.Enabled = True
            ButtonSetupWizard.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the text of a string block from a reply, the reverse of StringToOutputReport.
    ''' Example: byte 1 = 5 and bytes 2 to 4 holding the codes of "ABC" give "ABC".
    ''' </summary>
    Private Function inputReportToString(ByVal inputReport As Byte()) As String
        ' Starting from Nothing means the function returns Nothing, not an empty string, when the
        ' reply carries no characters.
        Dim value As String = Nothing

        Dim i As Integer
        i = 2
        ' Byte 1 counts the two header bytes, so characters sit at indices 2 to byte1 - 1. When
        ' byte 1 is 2 or less, the loop body never runs.
        While i <= inputReport(1) - 1
            ' Chr maps each byte through the current code page, the reverse of the Asc that
            ' StringToOutputReport uses.
            value = value & Chr(inputReport(i))
            i = i + 1
        End While

        Return value
    End Function

    ''' <summary>
    ''' Reads all settings from the controller, runs the three dialogs as a small state machine, and
    ''' only after OK on the last dialog sends every setting back and starts the controller.
    ''' Cancelling any dialog leaves the controller unchanged.
    ''' </summary>
    Private Sub ButtonSetupWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetupWizard.Click
        ' New Byte(50) gives 51 bytes, indices 0 to 50. Both buffers are reused for every step, so
        ' any byte a step does not write keeps the value from an earlier step.
        Dim inputReport() As Byte = New Byte(50) {}
        Dim outputReport() As Byte = New Byte(50) {}
        Dim dialogResult As System.Windows.Forms.DialogResult
        Dim wizardScreen As WizardScreens
        Dim stopWizard As Boolean

        ' Both guards re-enable Connect, so the user can recover by connecting again.
        If myHidDevice Is Nothing Then
            Debug.WriteLine("Setup button: no myHidDevice")
            ButtonConnectBrakeController.Enabled = True
            Exit Sub
        End If

        If Not myHidDevice.Connected Then
            Debug.WriteLine("Setup button: myHidDevice is not connected")
            ButtonConnectBrakeController.Enabled = True
            Exit Sub
        End If

        ' Load settings from brake controller
        Dim loadStep As Byte
        ' One request per step. Each reply is dispatched on its own byte 0 rather than on
        ' loadStep, so a block is applied according to the number the controller puts in the
        ' reply.
        For loadStep = 2 To 10
            Debug.Print("ButtonSetupWizard_Click (load: " + loadStep.ToString + ")")

            outputReport(0) = loadStep
            ' A read request carries only the two header bytes, hence length 2. Step 9 is the one
            ' request sent with 0 in byte 1.
            outputReport(1) = 2
            If loadStep = 9 Then
                outputReport(1) = 0
            End If

            ' The reply is read from inputReport after this call; only the indices each branch
            ' below uses are examined.
            myHidDevice.ExchangeInputAndOutputReports(outputReport, inputReport)
            If inputReport(0) = 2 Then     ' Brake VIN
                ' These writes go to the default instances of the dialog forms. The ShowDialog
                ' calls below therefore open the same forms with the loaded values, and the save
                ' steps read the edited values back from them.
                FrmIdentification.TextBoxVIN.Text = inputReportToString(inputReport)
            ElseIf inputReport(0) = 3 Then     ' Brake company
                FrmIdentification.TextBoxCompany.Text = inputReportToString(inputReport)
            ElseIf inputReport(0) = 4 Then     ' Brake operator name
                FrmIdentification.TextBoxName.Text = inputReportToString(inputReport)
            ElseIf inputReport(0) = 5 Then     ' Configuration date
                FrmIdentification.TextBoxDate.Text = inputReportToString(inputReport)
            ElseIf inputReport(0) = 6 Then     ' Brake type
                Dim value As Integer
                ' Low byte first, for example bytes 2 = 3 and 3 = 0 give index 3. An index at or
                ' past the combo's item count is replaced by 0, so SelectedIndex is never set out
                ' of range.
                value = inputReport(2) + 256 * inputReport(3)
                If value >= FrmBrakeType.ComboBoxBrake.Items.Count Then
                    value = 0
                End If
                FrmBrakeType.ComboBoxBrake.SelectedIndex = value

                ' The second 16-bit value is shown as a plain number. When saving, it is read back
                ' with Val unless index 5 is selected.
                value = inputReport(4) + 256 * inputReport(5)
                FrmBrakeType.TextBoxBrakeType.Text = value.ToString
            ElseIf inputReport(0) = 7 Then     ' Axle load
                Dim value As Integer
                ' Six 16-bit values in three pairs of a kg value and a reading, in bytes 2 to 13.
                ' Only the kg values are shown as read.
                value = inputReport(2) + 256 * inputReport(3)
                FrmAxleLoad.TextBoxMinLoad_kg.Text = value.ToString
                value = inputReport(4) + 256 * inputReport(5)
                ' Readings are stored as thousandths, and dividing by 1000 gives a Double for
                ' display. For example, bytes 4 and 5 = 4 and 41 give 10500, shown as 10.5; the
                ' save step multiplies by 1000 again.
                FrmAxleLoad.TextBoxMinLoad_kOhm.Text = (value / 1000).ToString
                value = inputReport(6) + 256 * inputReport(7)
                FrmAxleLoad.TextBoxMaxLoad_kg.Text = value.ToString
                value = inputReport(8) + 256 * inputReport(9)
                FrmAxleLoad.TextBoxMaxLoad_kOhm.Text = (value / 1000).ToString
                value = inputReport(10) + 256 * inputReport(11)
                FrmAxleLoad.TextBoxCalLoad_kg.Text = value.ToString
                value = inputReport(12) + 256 * inputReport(13)
                FrmAxleLoad.TextBoxCalLoad_kOhm.Text = (value / 1000).ToString
            ElseIf inputReport(0) = 8 Then     ' Not used
            ElseIf inputReport(0) = 9 Then     ' Pin config
                ' This block carries its flags in byte 1, the byte the other blocks use as a
                ' length.
                Debug.Print("InputReport 9: " + inputReport(1).ToString)
                Dim config As Byte
                config = inputReport(1)
                ' Bit 4 is tested first, so it wins when bit 8 is also set; bit 16 matters only
                ' with bit 8 set. Each sensor choice sets the label and shows the three reading
                ' boxes, and no sensor hides them.
                If (config And 4) <> 0 Then
                    FrmAxleLoad.RadioButtonPotmeter.Checked = True
                    FrmAxleLoad.LabelLoadResistance.Text = "Resistance [kOhm]"
                    FrmAxleLoad.TextBoxMinLoad_kOhm.Show()
                    FrmAxleLoad.TextBoxMaxLoad_kOhm.Show()
                    FrmAxleLoad.TextBoxCalLoad_kOhm.Show()
                ElseIf (config And 8) <> 0 Then
                    If (config And 16) <> 0 Then
                        FrmAxleLoad.RadioButtonAngle.Checked = True
                        FrmAxleLoad.LabelLoadResistance.Text = "Current [mA]"
                        FrmAxleLoad.TextBoxMinLoad_kOhm.Show()
                        FrmAxleLoad.TextBoxMaxLoad_kOhm.Show()
                        FrmAxleLoad.TextBoxCalLoad_kOhm.Show()
                    Else
                        FrmAxleLoad.RadioButtonPressure.Checked = True
                        FrmAxleLoad.LabelLoadResistance.Text = "Current [mA]"
                        FrmAxleLoad.TextBoxMinLoad_kOhm.Show()
                        FrmAxleLoad.TextBoxMaxLoad_kOhm.Show()
                        FrmAxleLoad.TextBoxCalLoad_kOhm.Show()
                    End If
                Else
                    FrmAxleLoad.RadioButtonNone.Checked = True
                    FrmAxleLoad.LabelLoadResistance.Text = "No sensor"
                    FrmAxleLoad.TextBoxMinLoad_kOhm.Hide()
                    FrmAxleLoad.TextBoxMaxLoad_kOhm.Hide()
                    FrmAxleLoad.TextBoxCalLoad_kOhm.Hide()
                End If
            ElseIf inputReport(0) = 10 Then    ' Reserved
            End If
        Next loadStep

        ' Use Identification Screen to collect data
        wizardScreen = WizardScreens.IdentificationScreen
        ' OK moves forward, Retry on the later screens moves back one, and any other result ends
        ' the loop. Nothing is written to the controller unless the axle-load dialog returns OK.
        stopWizard = False
        While Not stopWizard
            If wizardScreen = WizardScreens.IdentificationScreen Then
                ' ShowDialog blocks until the form closes and returns the DialogResult the form
                ' sets. The form instance and its field values survive between passes, so going
                ' back keeps earlier edits.
                dialogResult = FrmIdentification.ShowDialog()
                If dialogResult = Windows.Forms.DialogResult.OK Then
                    wizardScreen = WizardScreens.BrakeTypeScreen
                ElseIf dialogResult = Windows.Forms.DialogResult.Cancel Then
                    stopWizard = True
                Else
                    stopWizard = True
                End If
            ElseIf wizardScreen = WizardScreens.BrakeTypeScreen Then
                ' Retry here returns to the identification screen with its values still in place.
                dialogResult = FrmBrakeType.ShowDialog()
                If dialogResult = Windows.Forms.DialogResult.OK Then
                    wizardScreen = WizardScreens.AxleLoadScreen
                ElseIf dialogResult = Windows.Forms.DialogResult.Retry Then
                    wizardScreen = WizardScreens.IdentificationScreen
                ElseIf dialogResult = Windows.Forms.DialogResult.Cancel Then
                    stopWizard = True
                Else
                    stopWizard = True
                End If
            ElseIf wizardScreen = WizardScreens.AxleLoadScreen Then
                ' Only this branch saves. The save uses whatever the three forms hold at this
                ' moment, including values loaded at the start that the user never touched.
                dialogResult = FrmAxleLoad.ShowDialog()
                If dialogResult = Windows.Forms.DialogResult.OK Then
                    ' Send setup to brake controller
                    Dim writeStep As Byte
                    ' Save steps mirror the load steps in increasing order, one exchange each;
                    ' replies land in inputReport but are not examined. Step 8 writes nothing, so
                    ' its report still holds step 7's length and bytes with only byte 0 changed.
                    For writeStep = 2 To 10
                        outputReport(0) = writeStep
                        Debug.Print("ButtonSetupWizard_Click (save: " + writeStep.ToString + ")")

                        If outputReport(0) = 2 Then        ' Brake VIN
                            ' StringToOutputReport sets byte 1 to the text length plus 2 and fills
                            ' bytes 2 onward.
                            StringToOutputReport(FrmIdentification.TextBoxVIN.Text, outputReport)
                        ElseIf outputReport(0) = 3 Then    ' Brake company
                            StringToOutputReport(FrmIdentification.TextBoxCompany.Text, outputReport)
                        ElseIf outputReport(0) = 4 Then    ' Brake operator name
                            StringToOutputReport(FrmIdentification.TextBoxName.Text, outputReport)
                        ElseIf outputReport(0) = 5 Then    ' Configuration date
                            StringToOutputReport(FrmIdentification.TextBoxDate.Text, outputReport)
                        ElseIf outputReport(0) = 6 Then    ' Brake type
                            Dim value As Integer
                            ' Length 6 covers bytes 0 to 5: the header, the combo index and one
                            ' more 16-bit value.
                            outputReport(1) = 6
                            value = FrmBrakeType.ComboBoxBrake.SelectedIndex
                            outputReport(2) = value And &HFF
                            outputReport(3) = (value \ 256) And &HFF
                            ' With index 5 the text box is ignored and 324 is sent. For example,
                            ' 324 gives bytes 68 and 1.
                            If value = 5 Then   ' The SAM D20 uses a 324 ohm resistor for disk brake
                                value = 324
                            Else
                                ' Val reads the leading numeric part of the text and returns 0
                                ' when there is none. The Double result is converted implicitly to
                                ' the Integer variable.
                                value = Val(FrmBrakeType.TextBoxBrakeType.Text)    ' User enters 2000 for 2000 N
                            End If
                            ' Only the low 16 bits reach the report. For example, 70000 is sent as
                            ' 112 and 17, which the load step reads back as 4464.
                            outputReport(4) = value And &HFF
                            outputReport(5) = (value \ 256) And &HFF
                        ElseIf outputReport(0) = 7 Then    ' Axle load
                            Dim value As Double
                            Dim intValue As Integer
                            ' Length 14 covers bytes 0 to 13: the header plus six 16-bit values in
                            ' the same order the load step reads them.
                            outputReport(1) = 14

                            ' Double.Parse uses the current culture. Empty or unparsable text
                            ' falls back to a fixed value for each field, so a save always sends
                            ' six numbers.
                            Try
                                value = Double.Parse(FrmAxleLoad.TextBoxMinLoad_kg.Text)
                            Catch eError As Exception
                                value = 2000
                            End Try
                            ' CInt rounds to the nearest integer and sends halves to the even
                            ' neighbour, so 2000.5 becomes 2000.
                            intValue = CInt(value)
                            outputReport(2) = intValue And &HFF
                            outputReport(3) = (intValue \ 256) And &HFF

                            Try
                                value = Double.Parse(FrmAxleLoad.TextBoxMinLoad_kOhm.Text)
                            Catch eError As Exception
                                value = 10
                            End Try
                            ' Multiplying by 1000 reverses the division done when loading. For
                            ' example, 10.5 becomes 10500 and is sent as 4 and 41.
                            intValue = CInt(1000 * value)
                            outputReport(4) = intValue And &HFF
                            outputReport(5) = (intValue \ 256) And &HFF

                            Try
                                value = Double.Parse(FrmAxleLoad.TextBoxMaxLoad_kg.Text)
                            Catch eError As Exception
                                value = 3000
                            End Try
                            intValue = CInt(value)
                            outputReport(6) = intValue And &HFF
                            outputReport(7) = (intValue \ 256) And &HFF

                            Try
                                value = Double.Parse(FrmAxleLoad.TextBoxMaxLoad_kOhm.Text)
                            Catch eError As Exception
                                value = 11
                            End Try
                            ' The same conversion as the minimum reading; the fallback of 11 is
                            ' sent as 11000, bytes 248 and 42.
                            intValue = CInt(1000 * value)
                            outputReport(8) = intValue And &HFF
                            outputReport(9) = (intValue \ 256) And &HFF

                            Try
                                value = Double.Parse(FrmAxleLoad.TextBoxCalLoad_kg.Text)
                            Catch eError As Exception
                                value = 2250
                            End Try
                            intValue = CInt(value)
                            outputReport(10) = intValue And &HFF
                            outputReport(11) = (intValue \ 256) And &HFF

                            Try
                                value = Double.Parse(FrmAxleLoad.TextBoxCalLoad_kOhm.Text)
                            Catch eError As Exception
                                value = 10.5
                            End Try
                            ' The fallback of 10.5 is sent as 10500, the same bytes as the worked
                            ' example above.
                            intValue = CInt(1000 * value)
                            outputReport(12) = intValue And &HFF
                            outputReport(13) = (intValue \ 256) And &HFF
                        ElseIf outputReport(0) = 8 Then    ' Not used
                        ElseIf outputReport(0) = 9 Then    ' Pin config
                            ' These values carry the bits the load step tests: 6 has bit 4
                            ' (potentiometer), 10 has bit 8 (pressure), 26 has bits 8 and 16
                            ' (angle), and 2 has none of them. All four have bit 2 set.
                            If FrmAxleLoad.RadioButtonPotmeter.Checked = True Then
                                outputReport(1) = 6
                            ElseIf FrmAxleLoad.RadioButtonPressure.Checked = True Then
                                outputReport(1) = 10
                            ElseIf FrmAxleLoad.RadioButtonAngle.Checked = True Then
                                outputReport(1) = 26
                            Else
                                outputReport(1) = 2
                            End If
                        ElseIf outputReport(0) = 10 Then   ' ADC-curve
                            Dim i As Integer
                            ' Eleven rows of two columns. The selected case replaces the array
                            ' reference, so the initial contents are never sent.
                            Dim resistance(10, 1) As UInt16    ' Force (N) / Resistance (1000*ohm)
                            Dim curveOffset As UInt16
                            Dim curveReserved As UInt16
                            ' Length 50 covers bytes 0 to 49: the header, 22 bytes per column for
                            ' 11 rows, then the offset and reserved words.
                            outputReport(1) = 50

                            Dim brakeType As Integer
                            brakeType = FrmBrakeType.ComboBoxBrake.SelectedIndex
                            ' The brake-type combo index picks the curve. Any index outside 0 to
                            ' 10, including -1 when nothing is selected, takes Case Else. Cases 2,
                            ' 4 and Case Else build the same rows with offset 0, and cases 5, 6, 7
                            ' and 10 share one table with offset 300.
                            Select Case brakeType
                                Case 0
                                    ' Each case declares its own local table in its own block, so
                                    ' the repeated name does not clash.
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 200
                                    table(1, 0) = 462 : table(1, 1) = 220
                                    table(2, 0) = 1652 : table(2, 1) = 250
                                    table(3, 0) = 2982 : table(3, 1) = 340
                                    table(4, 0) = 6256 : table(4, 1) = 600
                                    table(5, 0) = 7030 : table(5, 1) = 650
                                    table(6, 0) = 7803 : table(6, 1) = 700
                                    table(7, 0) = 8577 : table(7, 1) = 750
                                    table(8, 0) = 9351 : table(8, 1) = 800
                                    table(9, 0) = 10899 : table(9, 1) = 900
                                    table(10, 0) = 12446 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 0
                                    curveReserved = 0
                                Case 1
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 100
                                    table(1, 0) = 502 : table(1, 1) = 150
                                    table(2, 0) = 1172 : table(2, 1) = 200
                                    table(3, 0) = 1964 : table(3, 1) = 250
                                    table(4, 0) = 2433 : table(4, 1) = 300
                                    table(5, 0) = 3214 : table(5, 1) = 400
                                    table(6, 0) = 3738 : table(6, 1) = 500
                                    table(7, 0) = 4441 : table(7, 1) = 700
                                    table(8, 0) = 5512 : table(8, 1) = 900
                                    table(9, 0) = 5736 : table(9, 1) = 1000
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 300
                                    curveReserved = 0
                                Case 2
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 50
                                    table(1, 0) = 115 : table(1, 1) = 100
                                    table(2, 0) = 344 : table(2, 1) = 200
                                    table(3, 0) = 1261 : table(3, 1) = 300
                                    table(4, 0) = 2179 : table(4, 1) = 400
                                    table(5, 0) = 3326 : table(5, 1) = 600
                                    table(6, 0) = 4702 : table(6, 1) = 700
                                    table(7, 0) = 6537 : table(7, 1) = 800
                                    table(8, 0) = 7569 : table(8, 1) = 900
                                    table(9, 0) = 8830 : table(9, 1) = 950
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 0
                                    curveReserved = 0
                                Case 3
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 130 : table(0, 1) = 50
                                    table(1, 0) = 170 : table(1, 1) = 100
                                    table(2, 0) = 346 : table(2, 1) = 200
                                    table(3, 0) = 629 : table(3, 1) = 300
                                    table(4, 0) = 990 : table(4, 1) = 400
                                    table(5, 0) = 1400 : table(5, 1) = 500
                                    table(6, 0) = 1831 : table(6, 1) = 600
                                    table(7, 0) = 2253 : table(7, 1) = 700
                                    table(8, 0) = 2638 : table(8, 1) = 800
                                    table(9, 0) = 2957 : table(9, 1) = 900
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 300
                                    curveReserved = 0
                                Case 4
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 50
                                    table(1, 0) = 115 : table(1, 1) = 100
                                    table(2, 0) = 344 : table(2, 1) = 200
                                    table(3, 0) = 1261 : table(3, 1) = 300
                                    table(4, 0) = 2179 : table(4, 1) = 400
                                    table(5, 0) = 3326 : table(5, 1) = 600
                                    table(6, 0) = 4702 : table(6, 1) = 700
                                    table(7, 0) = 6537 : table(7, 1) = 800
                                    table(8, 0) = 7569 : table(8, 1) = 900
                                    table(9, 0) = 8830 : table(9, 1) = 950
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 0
                                    curveReserved = 0
                                Case 5
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 0
                                    table(1, 0) = 1565 : table(1, 1) = 0
                                    table(2, 0) = 1931 : table(2, 1) = 100
                                    table(3, 0) = 2296 : table(3, 1) = 200
                                    table(4, 0) = 2661 : table(4, 1) = 300
                                    table(5, 0) = 3026 : table(5, 1) = 400
                                    table(6, 0) = 3391 : table(6, 1) = 500
                                    table(7, 0) = 3755 : table(7, 1) = 600
                                    table(8, 0) = 4485 : table(8, 1) = 700
                                    table(9, 0) = 5179 : table(9, 1) = 990
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 300
                                    curveReserved = 0
                                Case 6
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 0
                                    table(1, 0) = 1565 : table(1, 1) = 0
                                    table(2, 0) = 1931 : table(2, 1) = 100
                                    table(3, 0) = 2296 : table(3, 1) = 200
                                    table(4, 0) = 2661 : table(4, 1) = 300
                                    table(5, 0) = 3026 : table(5, 1) = 400
                                    table(6, 0) = 3391 : table(6, 1) = 500
                                    table(7, 0) = 3755 : table(7, 1) = 600
                                    table(8, 0) = 4485 : table(8, 1) = 700
                                    table(9, 0) = 5179 : table(9, 1) = 990
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 300
                                    curveReserved = 0
                                Case 7
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 0
                                    table(1, 0) = 1565 : table(1, 1) = 0
                                    table(2, 0) = 1931 : table(2, 1) = 100
                                    table(3, 0) = 2296 : table(3, 1) = 200
                                    table(4, 0) = 2661 : table(4, 1) = 300
                                    table(5, 0) = 3026 : table(5, 1) = 400
                                    table(6, 0) = 3391 : table(6, 1) = 500
                                    table(7, 0) = 3755 : table(7, 1) = 600
                                    table(8, 0) = 4485 : table(8, 1) = 700
                                    table(9, 0) = 5179 : table(9, 1) = 990
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 300
                                    curveReserved = 0
                                Case 8
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 50
                                    table(1, 0) = 301 : table(1, 1) = 100
                                    table(2, 0) = 666 : table(2, 1) = 150
                                    table(3, 0) = 1630 : table(3, 1) = 300
                                    table(4, 0) = 2607 : table(4, 1) = 500
                                    table(5, 0) = 3232 : table(5, 1) = 700
                                    table(6, 0) = 3333 : table(6, 1) = 750
                                    table(7, 0) = 3367 : table(7, 1) = 770
                                    table(8, 0) = 3383 : table(8, 1) = 780
                                    table(9, 0) = 3398 : table(9, 1) = 790
                                    table(10, 0) = 3412 : table(10, 1) = 800
                                    resistance = table
                                    curveOffset = 300
                                    curveReserved = 0
                                Case 9
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 50
                                    table(1, 0) = 282 : table(1, 1) = 100
                                    table(2, 0) = 625 : table(2, 1) = 150
                                    table(3, 0) = 1529 : table(3, 1) = 300
                                    table(4, 0) = 2444 : table(4, 1) = 500
                                    table(5, 0) = 3030 : table(5, 1) = 700
                                    table(6, 0) = 3125 : table(6, 1) = 750
                                    table(7, 0) = 3157 : table(7, 1) = 770
                                    table(8, 0) = 3171 : table(8, 1) = 780
                                    table(9, 0) = 3185 : table(9, 1) = 790
                                    table(10, 0) = 3199 : table(10, 1) = 800
                                    resistance = table
                                    curveOffset = 300
                                    curveReserved = 0
                                Case 10
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 0
                                    table(1, 0) = 1565 : table(1, 1) = 0
                                    table(2, 0) = 1931 : table(2, 1) = 100
                                    table(3, 0) = 2296 : table(3, 1) = 200
                                    table(4, 0) = 2661 : table(4, 1) = 300
                                    table(5, 0) = 3026 : table(5, 1) = 400
                                    table(6, 0) = 3391 : table(6, 1) = 500
                                    table(7, 0) = 3755 : table(7, 1) = 600
                                    table(8, 0) = 4485 : table(8, 1) = 700
                                    table(9, 0) = 5179 : table(9, 1) = 990
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 300
                                    curveReserved = 0
                                Case Else
                                    Dim table(10, 1) As UInt16
                                    table(0, 0) = 0 : table(0, 1) = 50
                                    table(1, 0) = 115 : table(1, 1) = 100
                                    table(2, 0) = 344 : table(2, 1) = 200
                                    table(3, 0) = 1261 : table(3, 1) = 300
                                    table(4, 0) = 2179 : table(4, 1) = 400
                                    table(5, 0) = 3326 : table(5, 1) = 600
                                    table(6, 0) = 4702 : table(6, 1) = 700
                                    table(7, 0) = 6537 : table(7, 1) = 800
                                    table(8, 0) = 7569 : table(8, 1) = 900
                                    table(9, 0) = 8830 : table(9, 1) = 950
                                    table(10, 0) = 10000 : table(10, 1) = 1000
                                    resistance = table
                                    curveOffset = 0
                                    curveReserved = 0
                            End Select

                            ' The first column goes to bytes 2 to 23, row i at 2 + 2i, low byte
                            ' first. For example, 1000 is sent as 232 and 3.
                            For i = 0 To 10
                                outputReport(2 + i * 2) = CByte(resistance(i, 0) And &HFF)
                                outputReport(2 + i * 2 + 1) = CByte((resistance(i, 0) And &HFF00) \ 256)
                            Next

                            ' The second column follows at byte 24 (2 + 22) through byte 45, with
                            ' the same layout.
                            For i = 0 To 10
                                outputReport(2 + 22 + i * 2) = CByte(resistance(i, 1) And &HFF)
                                outputReport(2 + 22 + i * 2 + 1) = CByte((resistance(i, 1) And &HFF00) \ 256)
                            Next

                            ' The offset goes to bytes 46 and 47 and the reserved word to 48 and
                            ' 49. For example, an offset of 300 is sent as 44 and 1.
                            outputReport(46) = CByte(curveOffset And &HFF)
                            outputReport(47) = CByte((curveOffset \ 256) And &HFF)
                            outputReport(48) = CByte(curveReserved And &HFF)
                            outputReport(49) = CByte((curveReserved \ 256) And &HFF)
                        End If
                        ' Sent once per step inside the loop, so the controller receives the steps
                        ' strictly in order 2 to 10.
                        myHidDevice.ExchangeInputAndOutputReports(outputReport, inputReport)
                    Next writeStep
                    ' Start brake controller
                    outputReport(0) = 9
                    outputReport(1) = 1
                    myHidDevice.ExchangeInputAndOutputReports(outputReport, inputReport)
                    ' A completed save always ends the wizard; the user must click Setup again to
                    ' run another pass.
                    stopWizard = True
                ElseIf dialogResult = Windows.Forms.DialogResult.Retry Then
                    ' Retry returns to the brake type screen, and the axle-load values stay in
                    ' their form for the next visit.
                    wizardScreen = WizardScreens.BrakeTypeScreen
                ElseIf dialogResult = Windows.Forms.DialogResult.Cancel Then
                    stopWizard = True
                Else
                    stopWizard = True
                End If
            End If
        End While
    End Sub

    ''' <summary>
    ''' Writes text in the format inputReportToString reads. "ABC" gives byte 1 = 5 and bytes 2 to 4
    ''' = the character codes. Text longer than 29 characters is cut to its first 29. Bytes after
    ''' the text are not cleared and keep earlier contents.
    ''' </summary>
    Private Sub StringToOutputReport(ByVal Text As String, ByRef Report() As Byte)
        Dim i, maxChar, value As Integer
        maxChar = Text.Length
        ' With the cap, byte 1 is at most 31 and the last character lands at index 30, well inside
        ' the 51-byte buffer.
        If maxChar > 29 Then
            maxChar = 29
        End If

        ' The length counts the two header bytes, matching the other blocks. An empty string gives
        ' 2 and no characters.
        Report(1) = maxChar + 2
        For i = 0 To (maxChar - 1)
            ' Asc returns the ANSI code of the character in the current code page, which
            ' inputReportToString maps back with Chr.
            value = Asc(Text.Chars(i))
            Report(i + 2) = value
        Next i
    End Sub

    ''' <summary>
    ''' Titles the form with the product name and a version number.
    ''' </summary>
    Private Sub FrmWizardBrakeType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' My.Application.Deployment throws InvalidDeploymentException when the application is
            ' not network-deployed. In that case the title falls back to the assembly version.
            Me.Text = My.Application.Info.ProductName & " " & My.Application.Deployment.CurrentVersion.ToString
        Catch ex As System.Deployment.Application.InvalidDeploymentException
            Me.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString
        End Try
    End Sub
End Class
