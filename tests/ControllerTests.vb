Imports Xunit

''' <summary>
''' What the program does through the brake controller, each test with BRAKE_CONTROLLER pointing
''' at a file that the test writes.
''' </summary>
Public Class ControllerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own temporary report file, because xUnit builds a new instance of the
    ''' class for every test.
    ''' </summary>
    Private ReadOnly controllerFile As String = IO.Path.GetTempFileName()
    Private ReadOnly output As New IO.StringWriter()
    ''' <summary>
    ''' Kept so that Dispose can restore the console that the constructor redirects.
    ''' </summary>
    Private ReadOnly standardOutput As IO.TextWriter = Console.Out
    ''' <summary>
    ''' These are the program's default form instances, the same objects that the wizard shows, so
    ''' steps can read and set their controls directly.
    ''' </summary>
    Private ReadOnly ident As FrmIdentification = Forms.FrmIdentification
    Private ReadOnly brake As FrmBrakeType = Forms.FrmBrakeType
    Private ReadOnly axle As FrmAxleLoad = Forms.FrmAxleLoad

    Public Sub New()
        ' The variable is set before any step runs, so a HidDevice created during the test reads
        ' this test's file.
        Environment.SetEnvironmentVariable("BRAKE_CONTROLLER", controllerFile)
        Console.SetOut(output)
        ' Messages is a module-wide list, so without clearing it a test would also see the message
        ' boxes of earlier tests.
        Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Console.SetOut(standardOutput)
        ' Setting a default instance to Nothing disposes it, so the next test's Connect shows a
        ' new main form.
        Forms.FrmWizardBrakeType = Nothing
        IO.File.Delete(controllerFile)
    End Sub

    Private Sub Controller(ByVal ParamArray reports() As String)
        IO.File.WriteAllLines(controllerFile, reports)
    End Sub

    Private Function Passing(ByVal form As Form, ByVal nextButton As Button) As (Form As Form, Act As Action)
        ' This step only moves on, by clicking the given button.
        Return Screen(form, Sub() nextButton.PerformClick())
    End Function

    Private Function ChooseBrake(ByVal choose As Action, ByVal radius As String) As (Form As Form, Act As Action)
        ' The radius is set after the choice has run, and then Next moves to the axle screen.
        Return Screen(brake, Sub()
                                 choose()
                                 brake.TextBoxBrakeType.Text = radius
                                 brake.ButtonNext.PerformClick()
                             End Sub)
    End Function

    ' Leaves a value box so that its Validating handler runs.
    Private Sub Leave(ByVal box As TextBox)
        ' Moving the focus from the box to another control fires the box's Validating. Because
        ' TextBoxMaxLoad_kg is the target, it cannot itself be the box passed in.
        box.Focus()
        axle.TextBoxMaxLoad_kg.Focus()
    End Sub

    ' Without a controller both buttons return to their start, so that the user can retry.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ConnectEnablesSetupWizardOnlyWithAController(ByVal pluggedIn As Boolean)
        ' Without the file, Connected is false even though the vendor and product ids match.
        If Not pluggedIn Then IO.File.Delete(controllerFile)

        Dim main As FrmWizardBrakeType = Connect()

        ' Connect stays enabled only when connecting failed, and the setup wizard is enabled only
        ' when it succeeded.
        Assert.Equal(Not pluggedIn, main.ButtonConnectBrakeController.Enabled)
        Assert.Equal(pluggedIn, main.ButtonSetupWizard.Enabled)
    End Sub

    <Fact>
    Public Sub SetupWizardLoadsTheControllersSettings()
        ' Reports 2 to 7 and 9 are stored. "9 10" is bits 8 and 2, the pressure sensor that the
        ' assertion expects to be checked.
        Controller("2 5 65 66 67", "3 6 65 99 109 101", "4 4 74 111", "5 6 50 48 50 54", "6 6 8 0 208 7",
                   "7 14 232 3 4 41 184 11 224 46 202 8 248 42", "9 10")
        Dim shown As New List(Of String)

        ' The axle step ends with Cancel, so all three steps run and none is left pending.
        Dim left As Integer = RunWizard(Connect(),
            Screen(ident, Sub()
                              shown.AddRange({ident.TextBoxVIN.Text, ident.TextBoxCompany.Text, ident.TextBoxName.Text, ident.TextBoxDate.Text})
                              ident.ButtonNext.PerformClick()
                          End Sub),
            Screen(brake, Sub()
                              shown.AddRange({brake.ComboBoxBrake.SelectedIndex.ToString, brake.TextBoxBrakeType.Text})
                              brake.ButtonNext.PerformClick()
                          End Sub),
            Screen(axle, Sub()
                             shown.AddRange({axle.TextBoxMinLoad_kg.Text, axle.TextBoxMinLoad_kOhm.Text, axle.TextBoxMaxLoad_kg.Text,
                                             axle.TextBoxMaxLoad_kOhm.Text, axle.TextBoxCalLoad_kg.Text, axle.TextBoxCalLoad_kOhm.Text,
                                             axle.RadioButtonPressure.Checked.ToString, axle.LabelLoadResistance.Text,
                                             axle.TextBoxMinLoad_kOhm.Visible.ToString})
                             axle.ButtonCancel.PerformClick()
                         End Sub))

        Assert.Equal(0, left)
        ' The values follow the order of the AddRange calls: identification texts, brake index and
        ' radius, then axle values, the pressure button, the label and the box visibility.
        Assert.Equal({"ABC", "Acme", "Jo", "2026", "8", "2000",
                      "1000", "10.5", "3000", "12", "2250", "11", "True", "Current [mA]", "True"}, shown)
    End Sub

    ' Bit 4 wins over bit 8; bit 16 counts only beside bit 8; no bit is no sensor.
    <Theory>
    <InlineData("12", "RadioButtonPotmeter", "Resistance [kOhm]", True)>
    <InlineData("24", "RadioButtonAngle", "Current [mA]", True)>
    <InlineData("16", "RadioButtonNone", "No sensor", False)>
    Public Sub SetupWizardShowsTheStoredSensor(ByVal config As String, ByVal sensor As String, ByVal label As String, ByVal boxesShown As Boolean)
        ' 12 is bits 4 and 8, 24 is bits 8 and 16, and 16 is bit 16 alone.
        Controller("9 " & config)
        Dim shown As New List(Of Object)

        RunWizard(Connect(),
            Passing(ident, ident.ButtonNext),
            Passing(brake, brake.ButtonNext),
            Screen(axle, Sub()
                             ' Controls(sensor) finds the radio button by its name, so each row
                             ' names the button that should be checked.
                             shown.AddRange({CType(axle.Controls(sensor), RadioButton).Checked, axle.LabelLoadResistance.Text,
                                             axle.TextBoxMinLoad_kOhm.Visible, axle.TextBoxMaxLoad_kOhm.Visible, axle.TextBoxCalLoad_kOhm.Visible})
                             axle.ButtonCancel.PerformClick()
                         End Sub))

        Assert.Equal(New Object() {True, label, boxesShown, boxesShown, boxesShown}, shown)
    End Sub

    <Fact>
    Public Sub SetupWizardShowsTheFirstBrakeForAnUnknownIndex()
        Controller("6 6 11 0 44 1")
        ' It starts at -1, so the assertion fails if the brake step never ran.
        Dim shown As Integer = -1

        ' Report 6 holds a brake index that the brake list does not have.
        RunWizard(Connect(),
            Passing(ident, ident.ButtonNext),
            Screen(brake, Sub()
                              shown = brake.ComboBoxBrake.SelectedIndex
                              brake.ButtonCancel.PerformClick()
                          End Sub))

        Assert.Equal(0, shown)
    End Sub

    <Fact>
    Public Sub WizardMovesBetweenScreensKeepingEdits()
        Controller("9 4")
        Dim shown As New List(Of String)

        Dim left As Integer = RunWizard(Connect(),
            Screen(ident, Sub()
                              ident.TextBoxVIN.Text = "VIN7"
                              ident.ButtonNext.PerformClick()
                          End Sub),
            Screen(brake, Sub()
                              brake.TextBoxBrakeType.Text = "350"
                              ' Previous returns to identification. The queue expects that screen
                              ' again, so the VIN read there shows whether the edit survived.
                              brake.ButtonPrevious.PerformClick()
                          End Sub),
            Screen(ident, Sub()
                              shown.Add(ident.TextBoxVIN.Text)
                              ident.ButtonNext.PerformClick()
                          End Sub),
            Passing(brake, brake.ButtonNext),
            Screen(axle, Sub() axle.ButtonPrevious.PerformClick()),
            Screen(brake, Sub()
                              shown.Add(brake.TextBoxBrakeType.Text)
                              brake.ButtonNext.PerformClick()
                          End Sub),
            Screen(axle, Sub() axle.ButtonCancel.PerformClick()))

        Assert.Equal(0, left)
        Assert.Equal({"VIN7", "350"}, shown)
        ' Moving between screens and cancelling write nothing. The file still holds only "9 4",
        ' and the empty output shows the controller was never started.
        Assert.Equal({"9 4"}, IO.File.ReadAllLines(controllerFile))
        Assert.Equal("", output.ToString)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub CancelEndsTheWizardWithoutWriting(ByVal screenIndex As Integer)
        Controller("2 3 65")

        Dim left As Integer = RunWizard(Connect(),
            Screen(ident, Sub()
                              ident.TextBoxVIN.Text = "B"
                              ' Cancel on the first screen ends the wizard and leaves the brake
                              ' step unrun.
                              If screenIndex = 0 Then ident.ButtonCancel.PerformClick() Else ident.ButtonNext.PerformClick()
                          End Sub),
            Screen(brake, Sub() brake.ButtonCancel.PerformClick()))

        ' So one step is left for screen 0 and none for screen 1. Either way the VIN "B" is never
        ' written.
        Assert.Equal(1 - screenIndex, left)
        Assert.Equal({"2 3 65"}, IO.File.ReadAllLines(controllerFile))
        Assert.Equal("", output.ToString)
    End Sub

    ' Each button sets its label, boxes and range, and is saved as its sensor bits plus bit 2.
    <Theory>
    <InlineData("RadioButtonPotmeter", "Resistance [kOhm]", True, "1", "15", "9 6")>
    <InlineData("RadioButtonPressure", "Current [mA]", True, "2", "20", "9 10")>
    <InlineData("RadioButtonAngle", "Current [mA]", True, "2", "20", "9 26")>
    <InlineData("RadioButtonNone", "No sensor", False, Nothing, Nothing, "9 2")>
    Public Sub SensorButtonSetsTheAxleLoadScreen(ByVal sensor As String, ByVal label As String, ByVal boxesShown As Boolean,
                                                 ByVal lower As String, ByVal upper As String, ByVal saved As String)
        ' Each case starts from the opposite state. "9 0" has no sensor bits and hides the boxes,
        ' while "9 4" shows them, so the assertion proves that the click changed them.
        Controller(If(boxesShown, "9 0", "9 4"))
        Dim shown As New List(Of Object)

        RunWizard(Connect(),
            Passing(ident, ident.ButtonNext),
            Passing(brake, brake.ButtonNext),
            Screen(axle, Sub()
                             CType(axle.Controls(sensor), RadioButton).PerformClick()
                             shown.AddRange({axle.LabelLoadResistance.Text, axle.TextBoxMinLoad_kOhm.Visible, axle.TextBoxMaxLoad_kOhm.Visible, axle.TextBoxCalLoad_kOhm.Visible})
                             If boxesShown Then
                                 ' -1 lies below both ranges and gives one message. The lower
                                 ' bound itself is then accepted, so no second message appears.
                                 axle.TextBoxMinLoad_kOhm.Text = "-1"
                                 Leave(axle.TextBoxMinLoad_kOhm)
                                 axle.TextBoxMinLoad_kOhm.Text = lower
                                 Leave(axle.TextBoxMinLoad_kOhm)
                             End If
                             axle.ButtonOK.PerformClick()
                         End Sub))

        Assert.Equal(New Object() {label, boxesShown, boxesShown, boxesShown}, shown)
        Assert.Equal(If(boxesShown, {"Number -1 out of range [" & lower & ".." & upper & "]"}, {}), Messages)
        Assert.Contains(saved, IO.File.ReadAllLines(controllerFile))
    End Sub

    ' Each value box keeps the focus until its text is a number in range, bounds included.
    <Theory>
    <InlineData("", "Value is required.")>
    <InlineData("abc", "Invalid number format abc")>
    <InlineData("15.5", "Number 15.5 out of range [1..15]")>
    Public Sub ValueBoxRefusesBadText(ByVal text As String, ByVal message As String)
        ' "9 4" selects the potmeter, whose range is 1..15, so 15.5 fails while 15, the upper
        ' bound, passes.
        Controller("9 4")
        Dim focusKept As New List(Of Boolean)

        RunWizard(Connect(),
            Passing(ident, ident.ButtonNext),
            Passing(brake, brake.ButtonNext),
            Screen(axle, Sub()
                             For Each box As TextBox In {axle.TextBoxMinLoad_kOhm, axle.TextBoxMaxLoad_kOhm, axle.TextBoxCalLoad_kOhm}
                                 box.Text = text
                                 Leave(box)
                                 ' If the box is still active, Validating cancelled the move.
                                 ' After "15" the focus moves on, giving True then False for each
                                 ' of the three boxes.
                                 focusKept.Add(axle.ActiveControl Is box)
                                 box.Text = "15"
                                 Leave(box)
                                 focusKept.Add(axle.ActiveControl Is box)
                             Next
                             axle.ButtonCancel.PerformClick()
                         End Sub))

        Assert.Equal({message, message, message}, Messages)
        Assert.Equal({True, False, True, False, True, False}, focusKept)
    End Sub

    <Fact>
    Public Sub UpdateWritesTheScreensToTheController()
        ' Starting from a blank controller means every report found afterwards was written by this
        ' wizard.
        Controller()
        Dim main As FrmWizardBrakeType = Connect()
        Dim loaded As New List(Of String)

        RunWizard(main,
            Screen(ident, Sub()
                              ident.TextBoxVIN.Text = "VIN1"
                              ident.TextBoxCompany.Text = "Škoda"
                              ident.TextBoxName.Text = "Jo"
                              ident.TextBoxDate.Text = "2026-12-14"
                              ident.ButtonNext.PerformClick()
                          End Sub),
            ChooseBrake(Sub() brake.ComboBoxBrake.SelectedIndex = 8, "350 mm"),
            Screen(axle, Sub()
                             axle.RadioButtonPressure.PerformClick()
                             axle.TextBoxMinLoad_kg.Text = "1000"
                             axle.TextBoxMinLoad_kOhm.Text = "4.5"
                             axle.TextBoxMaxLoad_kg.Text = "3000"
                             axle.TextBoxMaxLoad_kOhm.Text = "20"
                             axle.TextBoxCalLoad_kg.Text = "2250"
                             axle.TextBoxCalLoad_kOhm.Text = "12"
                             axle.ButtonOK.PerformClick()
                         End Sub))

        ' Each report's byte 1 counts the id and length bytes too, so "VIN1" gives 6 and the
        ' 10-character date gives 12. Report 8 repeats report 7's bytes.
        Assert.Equal({"2 6 86 73 78 49", "3 7 138 107 111 100 97", "4 4 74 111", "5 12 50 48 50 54 45 49 50 45 49 52", "6 6 8 0 94 1",
                      "7 14 232 3 148 17 184 11 32 78 202 8 224 46", "8 14 232 3 148 17 184 11 32 78 202 8 224 46", "9 10",
                      "10 50 0 0 45 1 154 2 94 6 47 10 160 12 5 13 39 13 55 13 70 13 84 13 50 0 100 0 150 0 44 1 244 1 188 2 238 2 2 3 12 3 22 3 32 3 44 1 0 0"},
                     IO.File.ReadAllLines(controllerFile))
        Assert.Equal("Brake controller started" & Environment.NewLine, output.ToString)

        ' The next Setup wizard of the same run loads back what was written, text through the same code page.
        ident.TextBoxVIN.Text = ""
        RunWizard(main,
            Screen(ident, Sub()
                              ' The brake and axle screens are default instances too, so their
                              ' reloaded values can be read while only the first screen is up. The
                              ' radius comes back as "350" without the typed "mm".
                              loaded.AddRange({ident.TextBoxVIN.Text, ident.TextBoxCompany.Text, brake.TextBoxBrakeType.Text, axle.TextBoxMinLoad_kOhm.Text})
                              ident.ButtonCancel.PerformClick()
                          End Sub))
        Assert.Equal({"VIN1", "Škoda", "350", "4.5"}, loaded)
    End Sub

    ' Text is cut to 29 characters and empty text is not written; typing in the brake list picks the
    ' listed brake, and the sixth brake sends 324 and its own curve; a box that does not parse sends
    ' its default; no sensor sends 2.
    <Fact>
    Public Sub UpdateFollowsTheReportRules()
        Controller()

        RunWizard(Connect(),
            Screen(ident, Sub()
                              ' The VIN has 35 characters. Only the first 29 are sent, so report 2
                              ' has length 31 once its id and length bytes are counted.
                              ident.TextBoxVIN.Text = "ABCDEFGHIJKLMNOPQRSTUVWXYZ123456789"
                              ident.ButtonNext.PerformClick()
                          End Sub),
            ChooseBrake(Sub() TypeKeys(brake.ComboBoxBrake, "JBC"), "2000"),
            Screen(axle, Sub()
                             For Each box As TextBox In {axle.TextBoxMinLoad_kg, axle.TextBoxMinLoad_kOhm, axle.TextBoxMaxLoad_kg,
                                                         axle.TextBoxMaxLoad_kOhm, axle.TextBoxCalLoad_kg, axle.TextBoxCalLoad_kOhm}
                                 ' "x" parses in none of the boxes, so each box sends its default.
                                 box.Text = "x"
                             Next
                             axle.ButtonOK.PerformClick()
                         End Sub))

        ' Reports 3 to 5 are absent because the company, name and date texts are empty. "9 2"
        ' carries no sensor bits.
        Assert.Equal({"2 31 65 66 67 68 69 70 71 72 73 74 75 76 77 78 79 80 81 82 83 84 85 86 87 88 89 90 49 50 51", "6 6 5 0 68 1",
                      "7 14 208 7 16 39 184 11 248 42 202 8 4 41", "8 14 208 7 16 39 184 11 248 42 202 8 4 41", "9 2",
                      "10 50 0 0 29 6 139 7 248 8 101 10 210 11 63 13 171 14 133 17 59 20 16 39 0 0 0 0 100 0 200 0 44 1 144 1 244 1 88 2 188 2 222 3 232 3 44 1 0 0"},
                     IO.File.ReadAllLines(controllerFile))
    End Sub
End Class
