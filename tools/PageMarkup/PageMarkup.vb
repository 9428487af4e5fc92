' Build step: makes the page's Win32 string resource from its markup source.
' Usage: PageMarkup <markup file> <.res file>
' The markup format is told at the top of src/NS/IncidentEntry.markup. Each slice is written as
' exactly its size in bytes, and the slices go, in order, into a 32-bit .res file with one
' resource of type 0xEBB, name 101, language 0, which App.vbproj links with <Win32Resource>.
' A slice that is longer than its size, or that does not start where the one before it ended,
' is reported as "file(line): error ..." and no .res is written.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Module PageMarkup

    Function Main(args As String()) As Integer
        Dim lines = Regex.Split(File.ReadAllText(args(0)), "\r\n|\n|\r")
        ' The file's last line break ends the last slice's last line.
        Dim count = If(lines(lines.Length - 1) = "", lines.Length - 1, lines.Length)
        Dim data As New MemoryStream()
        Dim position = 0, marker = -1, ok = True
        For i = 0 To count
            If i < count AndAlso Not Regex.IsMatch(lines(i), "^@@ \d+ \d+(\s|$)") Then Continue For
            If marker >= 0 Then
                ' The slice's text is the lines between its marker and the next one.
                Dim fields = lines(marker).Split(" "c)
                Dim offset = CInt(fields(1)), size = CInt(fields(2))
                Dim text = String.Join(vbCrLf, lines, marker + 1, i - marker - 1)
                Dim length = Encoding.UTF8.GetByteCount(text.Replace("{{pad}}", ""))
                If offset <> position Then
                    Console.WriteLine("{0}({1}): error PM1: slice @@ {2} {3} should start at {4}, where the slice before it ends", args(0), marker + 1, offset, size, position)
                    ok = False
                End If
                If length > size Then
                    Console.WriteLine("{0}({1}): error PM2: slice @@ {2} {3} is {4} bytes long, more than its size", args(0), marker + 1, offset, size, length)
                    ok = False
                Else
                    Dim spaces As New String(" "c, size - length)
                    text = If(text.Contains("{{pad}}"), text.Replace("{{pad}}", spaces), text & spaces)
                    Dim bytes = Encoding.UTF8.GetBytes(text)
                    data.Write(bytes, 0, bytes.Length)
                End If
                position = offset + size
            End If
            marker = i
        Next
        If Not ok Then Return 1

        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(args(1))))
        Using res As New BinaryWriter(File.Create(args(1)))
            ' A 32-bit .res file starts with an empty entry.
            WriteEntry(res, 0, 0, 0, New Byte() {})
            WriteEntry(res, &HEBB, 101, &H30, data.ToArray())
        End Using
        Return 0
    End Function

    ' One resource: its header (numeric type and name, language 0), then its data padded to 4 bytes.
    Private Sub WriteEntry(res As BinaryWriter, type As UShort, name As UShort, memoryFlags As UShort, data As Byte())
        res.Write(data.Length)              ' DataSize
        res.Write(32)                       ' HeaderSize
        res.Write(&HFFFFUS) : res.Write(type)
        res.Write(&HFFFFUS) : res.Write(name)
        res.Write(0)                        ' DataVersion
        res.Write(memoryFlags)
        res.Write(0US)                      ' LanguageId
        res.Write(0) : res.Write(0)         ' Version, Characteristics
        res.Write(data)
        res.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub

End Module
