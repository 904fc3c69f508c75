' Stand-in for the Linemaster unit, for running the program without one. It serves the far end of the
' serial line stand-in (a socat pty pair, see line.sh) as the unit does, taking each burst of bytes as
' one frame:
' - an address frame 10 SA 7E 4E CHK 16 with CHK = (SA + 7E + 4E) And FF gets the short answer
'   10 SA SA 07 CHK 16, with CHK = (SA + SA + 07 + 10) And FF;
' - the 14-byte read request (A2 …) gets a 21-byte frame 68 0F 0F 68, the request's bytes 1 … 3, three
'   little-endian Singles (mA), the byte sum of bytes 4 … 18 And FF, and 16;
' - anything else gets no answer.
' The mA values come from the command line, three for each answer in turn, starting again at the first.
' It prints each frame that it receives and sends.
' Usage: mono Device.exe PORT mA mA mA [mA mA mA …]
Module Device

    Sub Main(args As String())
        Dim values As New List(Of Single)
        For i As Integer = 1 To args.Length - 1
            values.Add(Single.Parse(args(i), CultureInfo.InvariantCulture))
        Next
        If values.Count < 3 Then
            Console.Error.WriteLine("Usage: Device.exe PORT mA mA mA [mA mA mA ...]")
            Environment.Exit(2)
        End If

        Dim port As New SerialPort(args(0), 9600, Parity.None, 8, StopBits.One)
        port.ReadTimeout = 50
        port.Open()
        Dim frame As New List(Of Byte)
        Dim answers As Integer = 0
        Do
            Try
                frame.Add(CByte(port.ReadByte()))
                Continue Do
            Catch ex As TimeoutException
                If frame.Count = 0 Then Continue Do
            End Try
            Dim request As Byte() = frame.ToArray()
            frame.Clear()
            Console.WriteLine("RX: " & BitConverter.ToString(request))

            Dim reply As New List(Of Byte)
            If request.Length = 6 AndAlso request(0) = &H10 AndAlso request(5) = &H16 AndAlso
               request(4) = ((CInt(request(1)) + request(2) + request(3)) And &HFF) Then
                Dim address As Byte = request(1)
                reply.AddRange({&H10, address, address, 7, CByte((2 * address + 7 + &H10) And &HFF), &H16})
            ElseIf request.Length = 14 AndAlso request(0) = &HA2 Then
                reply.AddRange({&H68, &HF, &HF, &H68, request(1), request(2), request(3)})
                Dim first As Integer = (answers Mod (values.Count \ 3)) * 3
                answers += 1
                For i As Integer = first To first + 2
                    reply.AddRange(BitConverter.GetBytes(values(i)))
                Next
                Dim sum As Integer = 0
                For i As Integer = 4 To 18
                    sum += reply(i)
                Next
                reply.AddRange({CByte(sum And &HFF), &H16})
            End If
            If reply.Count = 0 Then Continue Do
            port.Write(reply.ToArray(), 0, reply.Count)
            Console.WriteLine("TX: " & BitConverter.ToString(reply.ToArray()))
        Loop
    End Sub

End Module
