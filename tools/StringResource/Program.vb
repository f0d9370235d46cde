' Writes the page's string resource as a .res file for vbc: the page script, five pieces between the
' client IDs that __RenderRadCodeBlock1 writes (marked <%= ... %> in the script file), each padded with
' white space after its first line to the size that the page reads, as a Win32 resource of type 0xEBB and name 101.
Module Program

    Function Main(ByVal Args As String()) As Integer

        Dim Sizes As Integer() = {763, 515, 533, 472, 842}
        Dim Pieces As String() = System.Text.RegularExpressions.Regex.Split(System.IO.File.ReadAllText(Args(0)), "<%=[^%]*%>")
        Dim Data As String = ""

        If Pieces.Length <> Sizes.Length
            Console.Error.WriteLine(Args(0) & ": " & Pieces.Length & " pieces, not " & Sizes.Length)
            Return 1
        End If
        For i As Integer = 0 To Sizes.Length - 1
            If Pieces(i).Length > Sizes(i)
                Console.Error.WriteLine(Args(0) & ": piece " & (i + 1) & " is longer than " & Sizes(i))
                Return 1
            End If
            ' The padding goes after the piece's first line: each piece starts and ends inside a script string
            Data = Data & Pieces(i).Insert(Pieces(i).IndexOf(vbLf) + 1, New String(" "c, Sizes(i) - Pieces(i).Length))
        Next

        Dim Bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(Data)
        Using Writer As New System.IO.BinaryWriter(System.IO.File.Create(Args(1)))
            ' An empty entry, then the entry's header: DataSize, HeaderSize, type, name, DataVersion,
            ' MemoryFlags, LanguageId, Version, Characteristics
            Writer.Write(New Byte() {0, 0, 0, 0, 32, 0, 0, 0, &HFF, &HFF, 0, 0, &HFF, &HFF, 0, 0})
            Writer.Write(New Byte(15) {})
            Writer.Write(Bytes.Length)
            Writer.Write(32)
            For Each Value As UShort In New UShort() {&HFFFF, &HEBB, &HFFFF, 101, 0, 0, &H30, 0, 0, 0, 0, 0}
                Writer.Write(Value)
            Next
            Writer.Write(Bytes)
            Writer.Write(New Byte((4 - Bytes.Length Mod 4) Mod 4 - 1) {})
        End Using
        Return 0

    End Function

End Module
