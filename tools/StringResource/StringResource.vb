Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

' Writes the page's string resource, a Win32 resource of type 0xEBB and id 101, to a .res file: the text
' of the page's first RadCodeBlock, less the <%= %> that the compiled page writes between its two pieces.
Module StringResource

    Sub Main(args As String())
        Dim text As String = File.ReadAllText(args(0))
        Dim start As Integer = text.IndexOf(">", text.IndexOf("<telerik:RadCodeBlock")) + 1
        Dim block As String = text.Substring(start, text.IndexOf("</telerik:RadCodeBlock>") - start)
        Dim data As Byte() = Encoding.UTF8.GetBytes(Regex.Replace(block, "<%=.*?%>", ""))
        Using res As New BinaryWriter(File.Create(args(1)))
            ' A .res file starts with an empty entry.
            For Each entry As Object() In {New Object() {New Byte() {}, 0US, 0US, 0US}, New Object() {data, &HEBBUS, 101US, &H30US}}
                Dim bytes As Byte() = entry(0)
                res.Write(bytes.Length) : res.Write(32)
                res.Write(&HFFFFUS) : res.Write(CUShort(entry(1))) : res.Write(&HFFFFUS) : res.Write(CUShort(entry(2)))
                res.Write(0) : res.Write(CUShort(entry(3))) : res.Write(0US) : res.Write(0) : res.Write(0)
                res.Write(bytes) : res.Write(New Byte((4 - bytes.Length Mod 4) Mod 4 - 1) {})
            Next
        End Using
    End Sub

End Module
