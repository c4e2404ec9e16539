' Stand-in for the PB-100 dialler: speaks the device's side of the serial protocol on standard
' input and output (socat joins them to a pseudo-terminal), commands ending in CR:
'   q           answers "PB100", or "E" (the revision without beep) when started with -e
'   D,<number>  dials, waiting 2 s for each comma, then answers "K"
'   Q           answers one line
'   P           answers three status bytes; the second has &H8 once the phone has answered and
'               &H4 while it is busy, neither while it rings
'   H           hangs up
'   M           beeps once
' Which phone answers, is busy or never answers comes from the phones file, read at each dial:
' one "<number> answer <seconds>", "<number> busy" or "<number> never" a line. A number that is
' not listed answers after 3 seconds. Every command received is written to the log file.
' Usage: PB100.exe <phones file> <log file> [-e]
Imports System.IO

Module PB100
    Private output As Stream
    Private logFile As String
    Private callBehaviour As String = String.Empty     'what the phone dialled last does, empty when on hook
    Private answerAt As Date

    Sub Main(ByVal args() As String)
        Dim phonesFile As String = args(0)
        logFile = args(1)
        Dim noBeep As Boolean = args.Contains("-e")
        output = Console.OpenStandardOutput()
        Dim input As Stream = Console.OpenStandardInput()
        Dim command As New Text.StringBuilder
        Do
            Dim b As Integer = input.ReadByte()
            If b = -1 Then Exit Do
            If b = 10 Then Continue Do
            If b <> 13 Then
                command.Append(ChrW(b))
                Continue Do
            End If
            Dim line As String = command.ToString
            command.Clear()
            File.AppendAllText(logFile, Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & line & vbLf)
            If line = "q" Then
                Send(If(noBeep, "E", "PB100") & vbCr)
            ElseIf line.StartsWith("D,") Then
                Dim number As String = line.Substring(2)
                Threading.Thread.Sleep(2000 * number.Count(Function(c) c = ","c))
                Dial(number.Replace(",", ""), phonesFile)
                Send("K" & vbCr)
            ElseIf line = "Q" Then
                Send("OK" & vbCr)
            ElseIf line = "P" Then
                Dim status As Integer = 0
                If callBehaviour = "busy" Then
                    status = &H4
                ElseIf callBehaviour = "answer" AndAlso Now >= answerAt Then
                    status = &H8
                End If
                output.Write({0, CByte(status), 0}, 0, 3)
                output.Flush()
            ElseIf line = "H" Then
                callBehaviour = String.Empty
            End If
        Loop
    End Sub

    Private Sub Dial(ByVal number As String, ByVal phonesFile As String)
        callBehaviour = "answer"
        answerAt = Now.AddSeconds(3)
        If Not File.Exists(phonesFile) Then Exit Sub
        For Each entry In File.ReadAllLines(phonesFile)
            Dim fields() As String = entry.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length >= 2 AndAlso fields(0) = number Then
                callBehaviour = fields(1).ToLower
                If fields.Length >= 3 Then answerAt = Now.AddSeconds(CDbl(fields(2)))
                Exit Sub
            End If
        Next
    End Sub

    Private Sub Send(ByVal reply As String)
        Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(reply)
        output.Write(bytes, 0, bytes.Length)
        output.Flush()
    End Sub
End Module
