''' <summary>
''' Stand-in for the D-STAR transceiver (not part of the program): a console program on the radio's
''' end of the serial line. It prints each CI-V command the program sends, decoded, keeps the
''' settings they make and answers FB. A typed line makes it send what a real radio sends:
'''   rx CALLER,NOTE,UR,R1,R2   a DV call heard (20 00 01)
'''   msg CALLER,NOTE,TEXT      a DV message heard (20 01 01)
''' Usage: mono Radio.exe PORT
''' </summary>
Module Radio
    Private ReadOnly ToProgram() As Byte = {&HFE, &HFE, &HE0, &H86}
    Private port As SerialPort
    Private duplex As String = "simplex"
    Private urCall As String = "", r1Call As String = "", r2Call As String = "", txMessage As String = ""

    Sub Main(ByVal args() As String)
        port = New SerialPort(args(0))
        port.Open()
        Dim reader As New Threading.Thread(AddressOf ReadCommands)
        reader.IsBackground = True
        reader.Start()
        Console.WriteLine("radio: on " & args(0) & "; type rx CALLER,NOTE,UR,R1,R2 or msg CALLER,NOTE,TEXT")
        Dim line As String = Console.ReadLine()
        Do Until line Is Nothing
            Dim fields() As String = line.Trim().Split(New Char() {" "c}, 2)
            Dim parts() As String = If(fields.Length = 2, fields(1).Split(","c), New String() {})
            If fields(0) = "rx" And parts.Length = 5 Then
                Send(New Byte() {&H20, &H0, &H1, &H0, &H0}, Field(parts(0), 8), Field(parts(1), 4),
                     Field(parts(2), 8), Field(parts(3), 8), Field(parts(4), 8))
                Console.WriteLine("radio: heard " & parts(0) & " calling " & parts(2) & " via " & parts(3))
            ElseIf fields(0) = "msg" And parts.Length >= 3 Then
                Dim text As String = String.Join(",", parts, 2, parts.Length - 2)
                Send(New Byte() {&H20, &H1, &H1}, Field(text, 20), Field(parts(0), 8), Field(parts(1), 4))
                Console.WriteLine("radio: heard message from " & parts(0) & ": " & text)
            ElseIf line.Trim() <> "" Then
                Console.WriteLine("radio: type rx CALLER,NOTE,UR,R1,R2 or msg CALLER,NOTE,TEXT")
            End If
            line = Console.ReadLine()
        Loop
    End Sub

    ''' <summary>Text as a fixed-width field of the frame, padded with spaces.</summary>
    Private Function Field(ByVal text As String, ByVal width As Integer) As Byte()
        Return System.Text.Encoding.GetEncoding(932).GetBytes(text.PadRight(width)).Take(width).ToArray
    End Function

    Private Sub Send(ByVal ParamArray parts()() As Byte)
        Dim frame As New List(Of Byte)(ToProgram)
        For Each part As Byte() In parts
            frame.AddRange(part)
        Next
        frame.Add(&HFD)
        SyncLock port
            port.Write(frame.ToArray, 0, frame.Count)
        End SyncLock
    End Sub

    ''' <summary>Reads the program's frames (FE FE 86 E0 ... FD) and acts on each.</summary>
    Private Sub ReadCommands()
        Dim frame As New List(Of Byte)
        Do
            Dim b As Byte = CByte(port.ReadByte())
            frame.Add(b)
            If b <> &HFD Then Continue Do
            Dim start As Integer = frame.LastIndexOf(&HFE) - 1
            If start >= 0 AndAlso frame.Count - start >= 6 AndAlso frame(start + 2) = &H86 Then
                Command(frame.Skip(start + 4).Take(frame.Count - start - 5).ToArray)
                Send(New Byte() {&HFB})
            End If
            frame.Clear()
        Loop
    End Sub

    ''' <summary>A fixed-width field of a frame as text (Shift-JIS), cut at the frame's end.</summary>
    Private Function FieldText(ByVal data() As Byte, ByVal start As Integer, ByVal count As Integer) As String
        Return System.Text.Encoding.GetEncoding(932).GetString(data, start, Math.Max(0, Math.Min(count, data.Length - start)))
    End Function

    Private Sub Command(ByVal data() As Byte)
        If data.Length = 2 AndAlso data(0) = &HF AndAlso data(1) >= &H10 AndAlso data(1) <= &H12 Then
            duplex = {"simplex", "duplex -", "duplex +"}(data(1) - &H10)
            Console.WriteLine("radio: " & duplex)
        ElseIf data.Length >= 2 AndAlso data(0) = &H1F AndAlso data(1) = &H1 Then
            urCall = FieldText(data, 2, 8) : r1Call = FieldText(data, 10, 8) : r2Call = FieldText(data, 18, 8)
            Console.WriteLine("radio: UR [" & urCall & "] R1 [" & r1Call & "] R2 [" & r2Call & "]")
        ElseIf data.Length >= 2 AndAlso data(0) = &H1F AndAlso data(1) = &H2 Then
            txMessage = FieldText(data, 2, data.Length - 2)
            Console.WriteLine("radio: TX message [" & txMessage & "]")
        ElseIf data.Length = 3 AndAlso data(0) = &H1C AndAlso data(1) = &H0 AndAlso data(2) = &H1 Then
            Console.WriteLine("radio: TX on, " & duplex & ", UR [" & urCall & "] R1 [" & r1Call & "] R2 [" & r2Call & "] message [" & txMessage & "]")
        ElseIf data.Length = 3 AndAlso data(0) = &H1C AndAlso data(1) = &H0 AndAlso data(2) = &H0 Then
            Console.WriteLine("radio: TX off")
        Else
            Console.WriteLine("radio: command " & BitConverter.ToString(data))
        End If
    End Sub
End Module
