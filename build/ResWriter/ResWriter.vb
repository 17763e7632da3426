' Writes the page's string resource, which ASP.NET's compiler makes from the .aspx, as a Win32 .res file
' (type &HEBB, name 101) for App.vbproj to embed. Usage: ResWriter <text file> <.res file>.
' The text file holds the pieces in offset order, each after a marker line "@@ <offset> <size> <where>";
' each piece is padded to its size with spaces at the start of its last line (a piece may end inside a script's string),
' so the offsets in the generated page class keep their values.
Imports System.IO
Imports System.Text

Module ResWriter
    Const Marker As String = "@@"

    Function Main(ByVal args As String()) As Integer
        Dim data As New MemoryStream
        Dim lines As List(Of String) = Nothing
        Dim size As Integer
        For Each line As String In File.ReadAllLines(args(0)).Concat({Marker})
            If Not line.StartsWith(Marker) Then
                If lines IsNot Nothing Then lines.Add(line)
                Continue For
            End If
            If lines IsNot Nothing Then
                Dim text As String = String.Join(vbLf, lines)
                Dim padding As Integer = size - Encoding.UTF8.GetByteCount(text)
                If padding < 0 Then
                    Console.Error.WriteLine("{0}: error: the piece at offset {1} has {2} bytes more than its size {3}", args(0), data.Length, -padding, size)
                    Return 1
                End If
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(text.Insert(text.LastIndexOf(vbLf) + 1, New String(" "c, padding)))
                data.Write(bytes, 0, bytes.Length)
            End If
            If line = Marker Then Exit For
            Dim fields As String() = line.Split(" "c)
            If CLng(fields(1)) <> data.Length Then
                Console.Error.WriteLine("{0}: error: a piece starts at {1}, its marker says {2}", args(0), data.Length, fields(1))
                Return 1
            End If
            size = CInt(fields(2))
            lines = New List(Of String)
        Next
        Using res As New BinaryWriter(File.Create(args(1)))
            WriteEntry(res, 0, 0, New Byte() {})
            WriteEntry(res, &HEBB, 101, data.ToArray())
        End Using
        Return 0
    End Function

    Private Sub WriteEntry(ByVal res As BinaryWriter, ByVal type As Integer, ByVal name As Integer, ByVal bytes As Byte())
        res.Write(bytes.Length)
        res.Write(32)
        res.Write(CUShort(&HFFFF))
        res.Write(CUShort(type))
        res.Write(CUShort(&HFFFF))
        res.Write(CUShort(name))
        res.Write(0)
        res.Write(0)
        res.Write(0)
        res.Write(0)
        res.Write(bytes)
        res.Write(New Byte(3) {}, 0, (4 - bytes.Length Mod 4) Mod 4)
    End Sub
End Module
