''' <summary>
''' Stand-in for the VCM100 module on USB HID: the device is not here. It answers each Modbus RTU
''' request as the module would, from a register table that starts from a text file of register
''' address and value pairs, one a line: USB_HID.txt beside the program, or the file that the
''' environment variable USB_HID_REGISTERS names.
''' </summary>
Module USB_HID
    ''' <summary>The module's registers by address; loaded from the file on the first request.</summary>
    Public Registers As Dictionary(Of Integer, UInt16)
    Private Reply As Byte()

    ''' <summary>Takes one request and works out its reply. Returns the reply's length.</summary>
    Public Function WriteReport(ByVal buffer As Byte()) As Integer
        If Registers Is Nothing Then LoadRegisters()
        Dim start As Integer = buffer(2) * 256 + buffer(3)
        Dim count As Integer = buffer(4) * 256 + buffer(5)
        Dim r As New List(Of Byte) From {buffer(0), buffer(1)}
        Select Case buffer(1)
            Case 3
                r.Add(count * 2)
                For a As Integer = start To start + count - 1
                    If Not Registers.ContainsKey(a) Then Return Refuse(buffer, 2)
                    r.Add(Registers(a) >> 8)
                    r.Add(Registers(a) And 255)
                Next
            Case 6
                If Not Registers.ContainsKey(start) Then Return Refuse(buffer, 2)
                Registers(start) = count
                r.AddRange({buffer(2), buffer(3), buffer(4), buffer(5)})
            Case Else
                Return Refuse(buffer, 1)
        End Select
        Return Answer(r)
    End Function

    ''' <summary>
    ''' Copies the reply to the last request into buffer. As on the serial port, a read ends only
    ''' with as many bytes as the caller expects: a reply of another length (an exception) never
    ''' completes it, and the caller's timer ends the wait.
    ''' </summary>
    Public Function ReadReport(ByVal buffer As Byte()) As Boolean
        If Reply Is Nothing OrElse Reply.Length <> buffer.Length Then Return False
        Reply.CopyTo(buffer, 0)
        Reply = Nothing
        Return True
    End Function

    ''' <summary>A Modbus exception reply: the function with its top bit set, then the code.</summary>
    Private Function Refuse(ByVal buffer As Byte(), ByVal code As Byte) As Integer
        Return Answer(New List(Of Byte) From {buffer(0), buffer(1) Or &H80, code})
    End Function

    Private Function Answer(ByVal r As List(Of Byte)) As Integer
        CRCH = 255
        CRCL = 255
        For Each b As Byte In r
            Calc_CRC(b)
        Next
        r.Add(CRCL)
        r.Add(CRCH)
        Reply = r.ToArray()
        Return Reply.Length
    End Function

    Private Sub LoadRegisters()
        Dim path As String = Environment.GetEnvironmentVariable("USB_HID_REGISTERS")
        If String.IsNullOrEmpty(path) Then path = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "USB_HID.txt")
        Registers = New Dictionary(Of Integer, UInt16)
        For Each line As String In IO.File.ReadAllLines(path)
            Dim f As String() = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If f.Length = 2 Then Registers(CInt(f(0))) = CUShort(f(1))
        Next
    End Sub
End Module
