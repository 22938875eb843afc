' Stand-in for the brake controller (USB HID, vendor 1155, product 22352) and its HID link, which no
' machine here has. The controller's stored reports live in the text file that the environment
' variable BRAKE_CONTROLLER names: one report a line, its bytes in decimal separated by spaces, the
' report id first. A line that stops early is padded with zeros; an empty file is a blank controller.

''' <summary>
''' Byte 0 of an output report is the report id. For id 9, byte 1 = 0 reads, 1 starts the controller
''' and any other value writes the sensor configuration. For the other ids, byte 1 = 2 reads and a
''' larger byte 1 writes that many bytes. Every exchange answers with the stored report of that id.
''' </summary>
Public Class HidDevice
    Private myVendorId As Integer
    Private myProductId As Integer
    Private myReportFile As String

    Public Sub New(ByVal vendorId As Integer, ByVal productId As Integer)
        myVendorId = vendorId
        myProductId = productId
        myReportFile = Environment.GetEnvironmentVariable("BRAKE_CONTROLLER")
    End Sub

    ''' <summary>
    ''' True while the brake controller is plugged in: the ids are the controller's and its file exists.
    ''' </summary>
    Public ReadOnly Property Connected As Boolean
        Get
            Return myVendorId = 1155 AndAlso myProductId = 22352 AndAlso IO.File.Exists(myReportFile)
        End Get
    End Property

    Public Sub ExchangeInputAndOutputReports(ByVal outputReport As Byte(), ByVal inputReport As Byte())
        Dim reports As SortedDictionary(Of Byte, Byte()) = ReadReports()
        Dim id As Byte = outputReport(0)

        If id = 9 Then
            If outputReport(1) = 1 Then
                Console.WriteLine("Brake controller started")
            ElseIf outputReport(1) <> 0 Then
                reports(id) = New Byte() {id, outputReport(1)}
                WriteReports(reports)
            End If
        ElseIf outputReport(1) > 2 Then
            Dim report(Math.Min(outputReport(1), outputReport.Length) - 1) As Byte
            Array.Copy(outputReport, report, report.Length)
            reports(id) = report
            WriteReports(reports)
        End If

        Array.Clear(inputReport, 0, inputReport.Length)
        inputReport(0) = id
        If reports.ContainsKey(id) Then
            Array.Copy(reports(id), inputReport, Math.Min(reports(id).Length, inputReport.Length))
        End If
    End Sub

    Private Function ReadReports() As SortedDictionary(Of Byte, Byte())
        Dim reports As New SortedDictionary(Of Byte, Byte())
        For Each line As String In IO.File.ReadAllLines(myReportFile)
            Dim fields() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length > 0 Then
                Dim report() As Byte = Array.ConvertAll(fields, Function(field) CByte(field))
                reports(report(0)) = report
            End If
        Next
        Return reports
    End Function

    Private Sub WriteReports(ByVal reports As SortedDictionary(Of Byte, Byte()))
        IO.File.WriteAllLines(myReportFile, reports.Values.Select(Function(report) String.Join(" ", report)))
    End Sub
End Class
