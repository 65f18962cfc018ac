' Stand-in for the MT500 hand-held pyrometer, which this machine lacks. It opens the device end of
' a virtual serial pair as a plain file and answers the MT500 protocol (see README.md) from its own
' memory: parameters and logged events loaded from the text file named on its command line. Writes
' change that memory, not the file.
'   usage: mono MT500.exe <device end of the serial pair> <memory file>
Imports System.Globalization
Imports System.IO
Imports System.Text

Module MT500

    Private Const STX As Char = ChrW(2), ETX As Char = ChrW(3), ACK As Char = ChrW(6), NAK As Char = ChrW(15)

    ' Parameters by segment and item, four hex digits: "0201" is the emissivity x1000.
    Private ReadOnly Memory As New Dictionary(Of String, Integer)
    ' Logged events: characters 6 to 33 of a record's reply.
    Private ReadOnly Events As New List(Of String)
    ' The items a command may write, with their lowest and highest value.
    Private ReadOnly Writable As New Dictionary(Of String, Integer()) From {
        {"0200", {1, 255}}, {"0201", {100, 1000}}, {"0202", {0, 1}}, {"0203", {0, 7}}, {"1E00", {0, 0}}}

    Sub Main(ByVal args As String())
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: mono MT500.exe <device end of the serial pair> <memory file>")
            Environment.Exit(2)
        End If
        Load(args(1))
        Console.WriteLine("MT500 stand-in on {0}: {1} events", args(0), Events.Count)
        ' One stream each way: Mono's FileStream writes back what it has buffered from reading
        ' when a stream that is not seekable turns from reading to writing.
        Using port As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
              output As New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Dim frame As New StringBuilder
            Do
                Dim b As Integer = port.ReadByte()
                If b < 0 Then Exit Do
                If ChrW(b) = STX Then frame.Clear()
                frame.Append(ChrW(b))
                Dim etxAt As Integer = frame.ToString().IndexOf(ETX)
                If frame(0) = STX AndAlso etxAt > 0 AndAlso frame.Length = etxAt + 3 Then
                    Dim reply As String = Answer(frame.ToString(1, etxAt - 1), frame.ToString(etxAt + 1, 2))
                    Console.WriteLine("{0} -> {1}", frame.ToString(1, etxAt - 1), reply.Replace(STX, "<STX>").Replace(ETX, "<ETX>").Replace(ACK, "<ACK>").Replace(NAK, "<NAK>"))
                    Dim bytes As Byte() = Encoding.ASCII.GetBytes(reply)
                    output.Write(bytes, 0, bytes.Length)
                    output.Flush()
                    frame.Clear()
                End If
            Loop
        End Using
    End Sub

    ' Two checksum characters: characters 2 and 3 of the hex sum of the bytes between STX and ETX, plus 3.
    Private Function Checksum(ByVal body As String) As String
        Dim sum As Integer = 3
        For Each c As Char In body
            sum += AscW(c)
        Next
        Return Hex(sum).Substring(1, 2)
    End Function

    Private Function Frame(ByVal body As String) As String
        Return STX & body & ETX & Checksum(body)
    End Function

    Private Function Word(ByVal value As Integer) As String
        Return value.ToString("X4")
    End Function

    ' The reply to one request: body is what stood between STX and ETX.
    Private Function Answer(ByVal body As String, ByVal check As String) As String
        If check <> Checksum(body) Then Return NAK & "1"
        Dim address As String = Memory("0200").ToString("X2")
        If Not body.StartsWith(address) Then Return ""
        If body.Length < 10 Then Return NAK & "6"
        Dim command As String = body.Substring(2, 2), segment As String = body.Substring(4, 2)
        If command = "RD" AndAlso segment = "1F" Then
            If body.Length <> 10 Then Return NAK & "6"
            Dim index As Integer = Convert.ToInt32(body.Substring(6, 4), 16)
            If index >= Events.Count Then Return NAK & "3"
            Return Frame(address & segment & Events(index))
        End If
        Dim first As Integer = Convert.ToInt32(body.Substring(6, 2), 16), count As Integer = Convert.ToInt32(body.Substring(8, 2), 16)
        Dim keys As New List(Of String)
        For item As Integer = first To first + count - 1
            keys.Add(segment & item.ToString("X2"))
            If Not Memory.ContainsKey(keys(keys.Count - 1)) Then Return NAK & "3"
        Next
        If command = "RD" Then
            If body.Length <> 10 Then Return NAK & "6"
            Dim values As New StringBuilder(address & segment)
            For Each key As String In keys
                values.Append(Word(If(key = "1E00", Events.Count, Memory(key))))
            Next
            Return Frame(values.ToString())
        ElseIf command = "WR" Then
            If body.Length <> 10 + 4 * count Then Return NAK & "6"
            Dim written As New List(Of Integer)
            For Each key As String In keys
                If Not Writable.ContainsKey(key) Then Return NAK & "5"
                written.Add(Convert.ToInt32(body.Substring(10 + 4 * written.Count, 4), 16))
                If written(written.Count - 1) < Writable(key)(0) OrElse written(written.Count - 1) > Writable(key)(1) Then Return NAK & "4"
            Next
            For i As Integer = 0 To keys.Count - 1
                Memory(keys(i)) = written(i)
                If keys(i) = "1E00" Then Events.Clear()
            Next
            Return ACK
        End If
        Return NAK & "2"
    End Function

    ' Reads the memory file: "name value" lines for the parameters and one "event" line an event.
    Private Sub Load(ByVal path As String)
        Dim invariant As CultureInfo = CultureInfo.InvariantCulture
        Dim names As New Dictionary(Of String, String) From {
            {"inttemp", "0006"}, {"tmax", "0100"}, {"tmin", "0101"}, {"address", "0200"}, {"emissivity", "0201"},
            {"unit", "0202"}, {"tcl", "0203"}, {"model", "0303"}, {"firmware", "0304"}, {"serial", "1400"}}
        For Each key As String In names.Values
            Memory(key) = 0
        Next
        Memory("0200") = 1
        Memory("1E00") = 0
        For Each line As String In File.ReadAllLines(path)
            Dim f As String() = line.Split("#"c)(0).Split(New Char() {" "c, ChrW(9)}, StringSplitOptions.RemoveEmptyEntries)
            If f.Length = 0 Then Continue For
            Dim name As String = f(0).ToLowerInvariant()
            If name = "event" Then
                ' event <block> <dd.mm.yyyy> <hh:mm:ss.fff> <temperature in °C> <emissivity>
                Dim t As Date = Date.ParseExact(f(2) & " " & f(3), "dd.MM.yyyy HH:mm:ss.fff", invariant)
                Events.Add(Word(CInt(f(4)) + 273) & Word(CInt(Double.Parse(f(5), invariant) * 1000)) & t.ToString("HHmmddMMyyss", invariant) & Word(CInt(f(1))) & Word(t.Millisecond))
            ElseIf name = "unit" Then
                Memory("0202") = If(f(1).ToUpperInvariant() = "F", 1, 0)
            ElseIf names.ContainsKey(name) Then
                Dim value As Double = Double.Parse(f(1), invariant)
                Select Case name
                    Case "tmax", "tmin" : value += 273
                    Case "emissivity" : value *= 1000
                    Case "firmware" : value *= 100
                End Select
                Memory(names(name)) = CInt(value)
            Else
                Throw New InvalidDataException("unknown line in " & path & ": " & line)
            End If
        Next
    End Sub

End Module
