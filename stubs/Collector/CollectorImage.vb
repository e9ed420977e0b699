' Stand-in for the USB data collector (a device that cannot be had here): writes a collector
' drive image into a folder, 00000000.tkr and TKR10S\*.tkr, one record a line of the input.
'
' Usage: Collector <drive folder> <input file>
' The input's first line is the collector's serial, two numbers ("1 2"); each further line is
' one test record of key=value pairs separated by ";", for example
'   start=2026-12-01 10:00:00; kind=RA; serial=0123; minutes=10; index=0; elapsed=0 0 10 0;
'   result=OK; user=U001; building=1; room=機械室; pipe=2; samples=150..148
' kind is the tester's serial kind ("R…" for 水圧, anything else for 満水), result OK or NG;
' building, room and pipe are a number below 32 or a keyword; samples run from the first value
' to the last over as many samples as minutes gives.
Imports System.IO
Imports System.Text

Public Module CollectorImage

    Public Const RecordSize As Integer = 2272
    Private Const SampleStart As Integer = &H70

    Public Function Main(ByVal args() As String) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("Usage: Collector <drive folder> <input file>")
            Return 1
        End If
        Dim lines As New List(Of String)(File.ReadAllLines(args(1)).Where(Function(l) l.Trim() <> ""))
        Dim serial() As String = lines(0).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        WriteImage(args(0), CByte(serial(0)), CByte(serial(1)), lines.Skip(1))
        Console.WriteLine("{0} records written to {1}", lines.Count - 1, args(0))
        Return 0
    End Function

    ''' <summary>
    ''' Writes the collector's serial file and one record file a line into the drive folder.
    ''' </summary>
    Public Sub WriteImage(ByVal drive As String, ByVal serialHigh As Byte, ByVal serialLow As Byte, ByVal records As IEnumerable(Of String))
        Directory.CreateDirectory(Path.Combine(drive, "TKR10S"))
        File.WriteAllBytes(Path.Combine(drive, "00000000.tkr"), New Byte() {0, serialHigh, serialLow, 0})
        Dim number As Integer = 0
        For Each line As String In records
            number += 1
            File.WriteAllBytes(Path.Combine(drive, "TKR10S", number.ToString("00000000") & ".tkr"), MakeRecord(line))
        Next
    End Sub

    ''' <summary>
    ''' One record in the collector's layout, from a line of key=value pairs.
    ''' </summary>
    Public Function MakeRecord(ByVal line As String) As Byte()
        Dim values As New Dictionary(Of String, String)
        For Each pair As String In line.Split(";"c)
            Dim parts() As String = pair.Split(New Char() {"="c}, 2)
            If parts.Length = 2 Then
                values(parts(0).Trim()) = parts(1).Trim()
            End If
        Next
        Dim data(RecordSize - 1) As Byte

        Dim start As DateTime = DateTime.Parse(values("start"))
        data(8) = CByte(start.Year - 2000)
        data(9) = CByte(start.Month)
        data(10) = CByte(start.Day)
        data(11) = CByte(start.Hour)
        data(12) = CByte(start.Minute)
        data(13) = CByte(start.Second)

        Encoding.ASCII.GetBytes(values("kind").PadRight(2).Substring(0, 2), 0, 2, data, 16)
        Dim serial As Integer = CInt(values("serial"))
        data(18) = ToBcd(serial \ 100)
        data(19) = ToBcd(serial Mod 100)
        data(28) = Asc("A"c)
        Dim minutes As Integer = CInt(values("minutes"))
        data(29) = ToBcd(minutes \ 60)
        data(30) = ToBcd(minutes Mod 60)
        data(31) = ToBcd(CInt(values("index")))
        Dim elapsed() As String = values("elapsed").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To 3
            data(32 + i) = ToBcd(CInt(elapsed(i)))
        Next
        data(36) = If(values("result") = "OK", CByte(&HAA), CByte(&HBB))
        data(43) = &H55

        WriteText(data, 48, values("user"))
        WriteLocation(data, 64, values("building"))
        WriteLocation(data, 80, values("room"))
        WriteLocation(data, 96, values("pipe"))

        Dim ends() As String = values("samples").Split(New String() {".."}, StringSplitOptions.None)
        Dim first As Integer = CInt(ends(0))
        Dim last As Integer = CInt(ends(ends.Length - 1))
        Dim count As Integer = SampleCount(minutes)
        For i As Integer = 0 To count - 1
            data(SampleStart + i) = CByte(If(count = 1, first, first + (last - first) * i \ (count - 1)))
        Next
        Return data
    End Function

    ''' <summary>
    ''' How many samples the collector keeps for a measuring time in minutes.
    ''' </summary>
    Public Function SampleCount(ByVal minutes As Integer) As Integer
        Select Case minutes
            Case 10
                Return &HAB - SampleStart + 1
            Case 30
                Return &H123 - SampleStart + 1
            Case 60
                Return &H1D7 - SampleStart + 1
            Case 120
                Return &H33F - SampleStart + 1
            Case 1440, 2880
                Return 1551 - SampleStart + 1
            Case Else
                Return RecordSize - 1 - SampleStart + 1
        End Select
    End Function

    Private Function ToBcd(ByVal value As Integer) As Byte
        Return CByte((value \ 10) * 16 + value Mod 10)
    End Function

    ' A number below 32 is written as that byte, anything else as a Shift-JIS keyword.
    Private Sub WriteLocation(ByVal data() As Byte, ByVal index As Integer, ByVal value As String)
        Dim number As Integer
        If Integer.TryParse(value, number) AndAlso number >= 0 AndAlso number < 32 Then
            data(index) = CByte(number)
        Else
            WriteText(data, index, value)
        End If
    End Sub

    Private Sub WriteText(ByVal data() As Byte, ByVal index As Integer, ByVal text As String)
        Dim bytes() As Byte = Encoding.GetEncoding("shift-jis").GetBytes(text)
        Array.Copy(bytes, 0, data, index, Math.Min(bytes.Length, 16))
    End Sub

End Module
