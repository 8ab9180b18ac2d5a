''' <summary>
''' Stand-in for the annunciator device, not its firmware: it answers the programmer on its end of
''' a serial line. "74Q" (programming mode) needs no answer; &amp;H15 sends the flash contents;
''' &amp;HB erases, sending a byte every 50 ms for half a second, then takes every byte that follows
''' as page data until the line has been quiet for half a second. The flash lives in a file; a new
''' flash is one erased page (528 bytes of &amp;HFF).
''' Usage: Device.exe PORT FLASHFILE
''' </summary>
Module Device
    Sub Main(ByVal args() As String)
        Dim strFlashPath As String = args(1)
        If Not IO.File.Exists(strFlashPath) Then IO.File.WriteAllBytes(strFlashPath, Enumerable.Repeat(CByte(&HFF), 528).ToArray())
        Dim port As New IO.Ports.SerialPort(args(0))
        port.Open()
        ' A finite timeout: the line's preload answers an endless poll on an empty line at once.
        port.ReadTimeout = 500
        Do
            Dim iCommand As Integer
            Try
                iCommand = port.ReadByte()
            Catch ex As TimeoutException
                Continue Do
            End Try
            Select Case iCommand
                Case &H15
                    Dim bytFlash() As Byte = IO.File.ReadAllBytes(strFlashPath)
                    port.Write(bytFlash, 0, bytFlash.Length)
                Case &HB
                    For i As Integer = 1 To 10
                        port.Write(New Byte() {&HB}, 0, 1)
                        Threading.Thread.Sleep(50)
                    Next
                    Dim bytPages As New List(Of Byte)
                    Dim bytBuffer(4095) As Byte
                    Try
                        Do
                            bytPages.AddRange(bytBuffer.Take(port.Read(bytBuffer, 0, bytBuffer.Length)))
                        Loop
                    Catch ex As TimeoutException
                    End Try
                    IO.File.WriteAllBytes(strFlashPath, bytPages.ToArray())
            End Select
        Loop
    End Sub
End Module
