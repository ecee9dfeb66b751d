' Writes the page's string resource (a text file) as a Win32 .res: an empty first entry, then the text under
' type 0xEBB and name id 101, each with a 32-byte header (size, header size, type and name as ordinals, zeros).
Imports System.IO

Module Program
    Sub Main(args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(args(1))))
        Using w As New BinaryWriter(File.Create(args(1)))
            For Each entry As Byte() In New Byte()() {New Byte() {}, data}
                Dim first As Boolean = entry.Length = 0
                w.Write(entry.Length) : w.Write(32)
                w.Write(CUShort(&HFFFF)) : w.Write(If(first, CUShort(0), CUShort(&HEBB)))
                w.Write(CUShort(&HFFFF)) : w.Write(If(first, CUShort(0), CUShort(101)))
                w.Write(0L) : w.Write(0L)
                w.Write(entry)
                While w.BaseStream.Position Mod 4 <> 0 : w.Write(CByte(0)) : End While
            Next
        End Using
    End Sub
End Module
