' A settings form where radio buttons choose the axle-load sensor type, and three text boxes are
' checked against a numeric range that depends on that choice. Each radio handler sets the unit
' label, shows or hides the input boxes, and writes LowerLimit and UpperLimit. The Validating
' handlers pass their text to ValidDouble, which reads those shared limits. If validation fails,
' focus stays in the box until the value is corrected. The range used is the one set by whichever
' radio button was checked last.
Imports System.ComponentModel

Public Class FrmAxleLoad
    Private Sub RadioButtonNone_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonNone.CheckedChanged
        If RadioButtonNone.Checked Then
            LabelLoadResistance.Text = "No sensor"
            TextBoxMinLoad_kg.Hide()
            TextBoxMinLoad_kOhm.Hide()
            TextBoxMaxLoad_kOhm.Hide()
            TextBoxCalLoad_kOhm.Hide()
            ' With no sensor the boxes are hidden, so this wider range only matters for a box that
            ' already has focus.
            LowerLimit = 0.0
            UpperLimit = 100.0
        End If
    End Sub

    Private Sub RadioButtonPotmeter_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPotmeter.CheckedChanged
        If RadioButtonPotmeter.Checked Then
            LabelLoadResistance.Text = "Resistance [kOhm]"
            TextBoxMinLoad_kg.Show()
            TextBoxMinLoad_kOhm.Show()
            TextBoxMaxLoad_kOhm.Show()
            TextBoxCalLoad_kOhm.Show()
            LowerLimit = 1.0
            UpperLimit = 15.0
        End If
    End Sub

    Private Sub RadioButtonPressure_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPressure.CheckedChanged
        If RadioButtonPressure.Checked Then
            LabelLoadResistance.Text = "Current [mA]"
            TextBoxMinLoad_kg.Show()
            TextBoxMinLoad_kOhm.Show()
            TextBoxMaxLoad_kOhm.Show()
            TextBoxCalLoad_kOhm.Show()
            ' Pressure and angle sensors both use a 2 to 20 mA range, so the same bounds apply to
            ' either.
            LowerLimit = 2.0
            UpperLimit = 20.0
        End If
    End Sub

    Private Sub RadioButtonAngle_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonAngle.CheckedChanged
        If RadioButtonAngle.Checked Then
            LabelLoadResistance.Text = "Current [mA]"
            TextBoxMinLoad_kg.Show()
            TextBoxMinLoad_kOhm.Show()
            TextBoxMaxLoad_kOhm.Show()
            TextBoxCalLoad_kOhm.Show()
            LowerLimit = 2.0
            UpperLimit = 20.0
        End If
    End Sub

    Private Sub FrmAxleLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' These fields are shared state, written by the radio handlers and read by ValidDouble. They
    ''' stay at 0 to 1 until a radio button raises CheckedChanged with Checked set.
    ''' </summary>
    Dim LowerLimit As Double = 0.0
    Dim UpperLimit As Double = 1.0

    ''' <summary>
    ''' Returns True only for non-empty text that parses as a Double under the current culture and
    ''' lies within the current limits, bounds included. For example, with potmeter limits "15"
    ''' passes, while "15.5" fails with the message "Number 15.5 out of range [1..15]".
    ''' </summary>
    Private Function ValidDouble(ByVal ValueString As String, ByRef errorMessage As String) As Boolean
        Dim number As Double

        ' Empty text is caught first, so it reports "required" rather than a format error.
        If ValueString.Length = 0 Then
            errorMessage = "Value is required."
            Return False
        End If

        If Double.TryParse(ValueString, number) Then
            If LowerLimit <= number And number <= UpperLimit Then
                errorMessage = ""
                Return True
            Else
                errorMessage = "Number " & number.ToString & " out of range [" & LowerLimit.ToString & ".." & UpperLimit.ToString & "]"
                Return False
            End If
        Else
            errorMessage = "Invalid number format " & ValueString
            Return False
        End If


    End Function

    Private Sub TextBoxMinLoad_kOhm_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxMinLoad_kOhm.Validating

        Dim errorMsg As String = ""
        ' Confirm that the text is a valid value. 
        If Not ValidDouble(TextBoxMinLoad_kOhm.Text, errorMsg) Then
            ' Cancel the event and select the text to be corrected by the user.
            e.Cancel = True
            ' Setting Cancel keeps focus in the box, and selecting the whole text lets the next
            ' keystrokes replace the bad value.
            Me.TextBoxMinLoad_kOhm.Select(0, Me.TextBoxMinLoad_kOhm.Text.Length)
            MsgBox(errorMsg)
        End If

    End Sub

    Private Sub TextBoxMinLoad_kOhm_Validated(sender As Object, e As EventArgs) Handles TextBoxMinLoad_kOhm.Validated

    End Sub

    Private Sub TextBoxMaxLoad_kOhm_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxMaxLoad_kOhm.Validating

        Dim errorMsg As String = ""
        ' Confirm that the text is a valid value. 
        If Not ValidDouble(TextBoxMaxLoad_kOhm.Text, errorMsg) Then
            ' Cancel the event and select the text to be corrected by the user.
            e.Cancel = True
            Me.TextBoxMaxLoad_kOhm.Select(0, Me.TextBoxMaxLoad_kOhm.Text.Length)
            MsgBox(errorMsg)
        End If

    End Sub

    Private Sub TextBoxMaxLoad_kOhm_Validated(sender As Object, e As EventArgs) Handles TextBoxMaxLoad_kOhm.Validated

    End Sub

    ''' <summary>
    ''' Values are checked only when focus leaves a box. Switching the sensor type afterwards does
    ''' not check the values already entered against the new range.
    ''' </summary>
    Private Sub TextBoxCalLoad_kOhm_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxCalLoad_kOhm.Validating
        ' Confirm that the text is a valid value. 
        Dim errorMsg As String = ""
        If Not ValidDouble(TextBoxCalLoad_kOhm.Text, errorMsg) Then
            ' Cancel the event and select the text to be corrected by the user.
            e.Cancel = True
            Me.TextBoxCalLoad_kOhm.Select(0, Me.TextBoxCalLoad_kOhm.Text.Length)
            MsgBox(errorMsg)
        End If

    End Sub

    Private Sub TextBoxCalLoad_kOhm_Validated(sender As Object, e As EventArgs) Handles TextBoxCalLoad_kOhm.Validated

    End Sub
End Class
