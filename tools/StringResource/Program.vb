Imports System.IO

' Writes a text file as a Win32 .res file holding one resource: type 0xEBB, name id 101, the
' string resource that ASP.NET pages read with ReadStringResource.
Module Program

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: StringResource <text file> <res file>")
            Return 2
        End If
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using writer As New BinaryWriter(File.Create(args(1)))
            ' A .res file opens with an empty entry.
            WriteHeader(writer, 0, 0, 0, 0)
            WriteHeader(writer, data.Length, &HEBB, 101, &H30)
            writer.Write(data)
            ' Each entry's data is padded to a four-byte boundary.
            writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
        Return 0
    End Function

    Private Sub WriteHeader(ByVal writer As BinaryWriter, ByVal dataSize As Integer, ByVal type As Short, ByVal name As Short, ByVal memoryFlags As Short)
        writer.Write(dataSize)
        writer.Write(32)
        writer.Write(&HFFFFUS)
        writer.Write(type)
        writer.Write(&HFFFFUS)
        writer.Write(name)
        writer.Write(0)
        writer.Write(memoryFlags)
        writer.Write(0S)
        writer.Write(0)
        writer.Write(0)
    End Sub
End Module
