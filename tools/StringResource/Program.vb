Imports System.IO

''' <summary>
''' Wraps a text file (the page's string resource) into a Win32 .res file holding one resource of
''' type 0x65, name 101, which the precompiled page reads. Usage: StringResource source.txt destination.res
''' </summary>
Module Program

    Sub Main(args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(args(1))))
        Using w As New BinaryWriter(File.Create(args(1)))
            ' The empty entry that opens every .res file.
            WriteHeader(w, 0, 0, 0, 0)
            WriteHeader(w, CUInt(data.Length), &H65US, 101US, &H30US)
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub

    Private Sub WriteHeader(w As BinaryWriter, dataSize As UInteger, type As UShort, name As UShort, memoryFlags As UShort)
        w.Write(dataSize) : w.Write(32UI)
        w.Write(&HFFFFUS) : w.Write(type) : w.Write(&HFFFFUS) : w.Write(name)
        w.Write(0UI) : w.Write(memoryFlags) : w.Write(0US) : w.Write(0UI) : w.Write(0UI)
    End Sub

End Module
