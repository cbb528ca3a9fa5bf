' Writes a page's literal markup as a Win32 resource file (.res) for the compiler's /win32resource:
' one resource of type 0xEBB, name 101, whose data is the UTF-8 text as it stands. That is where
' the ASP.NET compiler puts a page's literal strings, and where ReadStringResource finds them.
Imports System.IO

Module ResourceBuilder
    Sub Main(args As String())
        Using writer As New BinaryWriter(File.Create(args(1)))
            WriteResource(writer, 0, 0, New Byte() {})
            WriteResource(writer, &HEBB, 101, File.ReadAllBytes(args(0)))
        End Using
    End Sub

    Private Sub WriteResource(writer As BinaryWriter, type As UShort, name As UShort, data As Byte())
        writer.Write(data.Length)
        writer.Write(32)
        writer.Write(&HFFFFUS) : writer.Write(type)
        writer.Write(&HFFFFUS) : writer.Write(name)
        writer.Write(0)
        writer.Write(If(type = 0, 0US, &H30US))
        writer.Write(0US)
        writer.Write(0)
        writer.Write(0)
        writer.Write(data)
        writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub
End Module
