' Makes the page's string resource: the static markup pieces that the compiled page class slices by offset and size,
' each padded with spaces to its size, in a .res file under the type ids that Mono (101) and the .NET Framework (0xEBB) read.
' Usage: StringResource <pieces.txt> <output.res>; the source holds each piece behind a line "@@ offset size".
Imports System.IO
Imports System.Text

Module Program
    Function Main(args As String()) As Integer
        Dim source As String = args(0)
        Dim text As New StringBuilder()
        Dim size As Integer = -1
        Dim piece As New StringBuilder()
        For Each line As String In File.ReadAllLines(source).Append("@@ end")
            If Not line.StartsWith("@@ ") Then
                piece.Append(line).Append(vbLf)
                Continue For
            End If
            If size >= 0 Then
                If piece.Length > size Then
                    Console.Error.WriteLine($"{source}: error: the piece at offset {text.Length} is {piece.Length} bytes long, more than its size {size}")
                    Return 1
                End If
                text.Append(piece.ToString().PadRight(size))
            End If
            piece.Clear()
            If line = "@@ end" Then Exit For
            Dim fields As String() = line.Split(" "c)
            If CInt(fields(1)) <> text.Length Then
                Console.Error.WriteLine($"{source}: error: a piece starts at offset {fields(1)}, the one before ends at {text.Length}")
                Return 1
            End If
            size = CInt(fields(2))
        Next
        Dim data As Byte() = Encoding.ASCII.GetBytes(text.ToString())
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(args(1))))
        Using writer As New BinaryWriter(File.Create(args(1)))
            WriteEntry(writer, 0, 0, New Byte() {})
            WriteEntry(writer, 101, 101, data)
            WriteEntry(writer, &HEBB, 101, data)
        End Using
        Return 0
    End Function

    ' One RESOURCEHEADER with a numeric type and name, then the data, padded to four bytes.
    Private Sub WriteEntry(writer As BinaryWriter, type As Integer, name As Integer, data As Byte())
        writer.Write(data.Length)
        writer.Write(32)
        writer.Write(&HFFFFUS) : writer.Write(CUShort(type))
        writer.Write(&HFFFFUS) : writer.Write(CUShort(name))
        writer.Write(0)
        writer.Write(CUShort(If(data.Length = 0, 0, &H30)))
        writer.Write(CUShort(0))
        writer.Write(0)
        writer.Write(0)
        writer.Write(data)
        writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub
End Module
