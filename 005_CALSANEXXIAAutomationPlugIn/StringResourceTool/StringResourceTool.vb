Imports System.Collections.Generic
Imports System.IO
Imports System.Text

''' <summary>
''' "StringResourceTool SOURCE OUTPUT": SOURCE holds the pages' static markup, each "@@ offset size"
''' line starting the part that fills the bytes from offset on (padded with spaces to size); OUTPUT is
''' the .res file written, holding those bytes as the native resource that
''' TemplateControl.ReadStringResource reads (type 0xEBB, name 101).
''' </summary>
Module StringResourceTool

    Function Main(ByVal Arguments As String()) As Integer
        Dim Source As String = Arguments(0), Output As String = Arguments(1)
        Dim Blob As New List(Of Byte)
        Dim Offset As Integer = -1, Size As Integer = 0
        Dim Text As New StringBuilder
        Dim Lines As New List(Of String)(File.ReadAllText(Source).Replace(vbCr, "").Split(CChar(vbLf)))
        Lines.Add("@@ end")
        For Each Line As String In Lines
            If Not Line.StartsWith("@@ ") Then
                Text.Append(Line).Append(vbCrLf)
                Continue For
            End If
            If Offset >= 0 Then
                Dim Bytes As Byte() = Encoding.UTF8.GetBytes(Text.ToString().TrimEnd())
                If Bytes.Length > Size Then
                    Console.Error.WriteLine("{0}: error: the part at {1} is {2} bytes, over its {3}", Source, Offset, Bytes.Length, Size)
                    Return 1
                End If
                While Blob.Count < Offset : Blob.Add(32) : End While
                Blob.AddRange(Bytes)
                While Blob.Count < Offset + Size : Blob.Add(32) : End While
            End If
            Text.Clear()
            If Line = "@@ end" Then Exit For
            Dim Parts As String() = Line.Split(" "c)
            Offset = Integer.Parse(Parts(1)) : Size = Integer.Parse(Parts(2))
        Next
        ' A .res file: an empty first entry, then one entry of type 0xEBB, name 101
        Using Res As New BinaryWriter(File.Create(Output))
            Res.Write(0) : Res.Write(32) : Res.Write(&HFFFF) : Res.Write(&HFFFF) : Res.Write(0L) : Res.Write(0L)
            Res.Write(Blob.Count) : Res.Write(32) : Res.Write(&HEBBFFFF) : Res.Write(&H65FFFF) : Res.Write(0) : Res.Write(CShort(&H30)) : Res.Write(CShort(0)) : Res.Write(0L)
            Res.Write(Blob.ToArray())
            While Res.BaseStream.Length Mod 4 <> 0 : Res.Write(CByte(0)) : End While
        End Using
        Return 0
    End Function

End Module
