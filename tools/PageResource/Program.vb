' PageResource <markup> <res>: writes the page's static markup as a .res file holding one resource,
' id 101 of type 0xEBB, where ReadStringResource looks for it
Module Program

    Sub Main(args As String())
        Dim data As Byte() = IO.File.ReadAllBytes(args(0))
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(args(1))))
        Using w As New IO.BinaryWriter(IO.File.Create(args(1)))
            ' Each entry: DataSize, HeaderSize, type, name, DataVersion, MemoryFlags, LanguageId, Version, Characteristics, data.
            ' The first is empty.
            w.Write(0) : w.Write(32) : w.Write(&HFFFF) : w.Write(&HFFFF) : w.Write(New Byte(15) {})
            w.Write(data.Length) : w.Write(32) : w.Write(CUShort(&HFFFF)) : w.Write(CUShort(&HEBB)) : w.Write(CUShort(&HFFFF)) : w.Write(CUShort(101))
            w.Write(0) : w.Write(CUShort(&H30)) : w.Write(CUShort(0)) : w.Write(0) : w.Write(0)
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub

End Module
