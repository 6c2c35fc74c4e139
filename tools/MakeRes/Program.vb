' Wraps a file's bytes into a Win32 .res file as one resource of type 101, the page's string
' resource that ASP.NET reads. Arguments: the text file, then the .res file to write.
Module Program

    Sub Main(ByVal args As String())
        Using writer As New IO.BinaryWriter(IO.File.Create(args(1)))
            ' An empty first entry marks the file as a 32-bit .res file.
            WriteEntry(writer, 0, 0, New Byte() {})
            WriteEntry(writer, 101, &H30, IO.File.ReadAllBytes(args(0)))
        End Using
    End Sub

    Private Sub WriteEntry(ByVal writer As IO.BinaryWriter, ByVal type As UShort, ByVal memoryFlags As UShort, ByVal data As Byte())
        writer.Write(CUInt(data.Length))
        writer.Write(32UI)
        ' Type and name as numeric ids; the name repeats the type.
        writer.Write(&HFFFFUS) : writer.Write(type)
        writer.Write(&HFFFFUS) : writer.Write(type)
        writer.Write(0UI)
        writer.Write(memoryFlags)
        writer.Write(0US)
        writer.Write(0UI)
        writer.Write(0UI)
        writer.Write(data)
        writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub

End Module
