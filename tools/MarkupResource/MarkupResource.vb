''' <summary>
''' Build step for App.dll: writes the page's markup text as Win32 resource 101 of type 0xEBB,
''' language neutral, into the .res file that the compiler embeds.
''' Usage: MarkupResource markup-text-file res-file
''' </summary>
Module MarkupResource

    Sub Main(ByVal args As String())
        Using _writer As New BinaryWriter(File.Create(args(1)))
            ' A .res file opens with an empty entry.
            WriteEntry(_writer, 0, 0, New Byte() {})
            WriteEntry(_writer, &HEBB, 101, File.ReadAllBytes(args(0)))
        End Using
    End Sub

    ''' <summary>
    ''' One entry: data and header sizes, type and name as ordinals, zero version, flags and
    ''' language, then the data padded to four bytes.
    ''' </summary>
    Private Sub WriteEntry(ByVal writer As BinaryWriter, ByVal type As UShort, ByVal name As UShort, ByVal data As Byte())
        writer.Write(data.Length)
        writer.Write(32)
        writer.Write(&HFFFFUS) : writer.Write(type)
        writer.Write(&HFFFFUS) : writer.Write(name)
        writer.Write(0) : writer.Write(0US) : writer.Write(0US) : writer.Write(0) : writer.Write(0)
        writer.Write(data)
        writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub

End Module
