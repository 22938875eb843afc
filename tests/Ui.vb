Imports System.Reflection
Imports Xunit

' Windows Forms state is shared by the whole test run, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms from a test: the main form and the wizard screens are the default
''' instances that the program itself uses.
''' </summary>
Friend Module Ui
    ''' <summary>The texts of the message boxes that were shown, in order.</summary>
    Public Messages As New List(Of String)

    Public ReadOnly Property Forms As Global.BrakeSetup.My.MyProject.MyForms
        Get
            Return Global.BrakeSetup.My.MyProject.Forms
        End Get
    End Property

    Public Function Screen(ByVal form As Form, ByVal act As Action) As (Form As Form, Act As Action)
        Return (form, act)
    End Function

    ''' <summary>
    ''' Shows the main form and clicks Connect brake controller.
    ''' </summary>
    Public Function Connect() As FrmWizardBrakeType
        Dim main As FrmWizardBrakeType = Forms.FrmWizardBrakeType
        main.Show()
        Application.DoEvents()
        main.ButtonConnectBrakeController.PerformClick()
        Return main
    End Function

    ''' <summary>
    ''' Clicks Setup wizard and does each step once its screen is up; message boxes are closed and
    ''' their texts kept. A screen that no step waits for is ended with Abort after five seconds.
    ''' Returns the number of steps that never ran.
    ''' </summary>
    Public Function RunWizard(ByVal main As FrmWizardBrakeType, ByVal ParamArray steps() As (Form As Form, Act As Action)) As Integer
        Dim pending As New Queue(Of (Form As Form, Act As Action))(steps)
        Dim idle As Integer
        ' Mono does not fire a timer again while its Tick runs, so message boxes that a step opens
        ' are closed by a timer of their own.
        Using timer As New Timer With {.Interval = 20}, boxTimer As New Timer With {.Interval = 20}
            AddHandler boxTimer.Tick, AddressOf CloseMessageBoxes
            AddHandler timer.Tick,
                Sub()
                    idle += 1
                    If pending.Count > 0 AndAlso pending.Peek().Form.Visible Then
                        idle = 0
                        pending.Dequeue().Act()
                    ElseIf idle > 250 Then
                        For Each form As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                            form.DialogResult = DialogResult.Abort
                        Next
                    End If
                End Sub
            timer.Start()
            boxTimer.Start()
            main.ButtonSetupWizard.PerformClick()
        End Using
        Return pending.Count
    End Function

    ''' <summary>Types text into a control as the keyboard does: a key-down and a character message a key.</summary>
    Public Sub TypeKeys(ByVal control As Control, ByVal text As String)
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each key As Char In text
            wndProc.Invoke(control, New Object() {Message.Create(control.Handle, &H100, New IntPtr(AscW(Char.ToUpper(key))), IntPtr.Zero)})
            wndProc.Invoke(control, New Object() {Message.Create(control.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)})
        Next
    End Sub

    Private Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            ' Mono's message box keeps its text in this field.
            Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
            form.Close()
        Next
    End Sub
End Module
