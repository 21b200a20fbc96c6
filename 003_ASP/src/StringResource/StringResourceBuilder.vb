''' <summary>
''' Builds the pages' string resource as a Win32 .res file, which the compiler embeds in the pages
''' assembly (project property Win32Resource).
''' 
''' The page classes read it with ReadStringResource and write parts of it with
''' WriteUTF8ResourceString / CreateResourceBasedLiteralControl, by byte offset and size. Under Mono,
''' ReadStringResource gets it from ICalls.GetUnmanagedResourcesPtr, which looks it up with
''' mono_image_lookup_resource (image, MONO_PE_RESOURCE_ID_ASPNET_STRING, 0, NULL): a resource of any
''' ordinal type whose name is the ordinal 101 (0x65), in any language (0). Type and name are both
''' 101 here, so older Mono versions, which matched 101 against the type and wanted language 0, find
''' it as well.
''' 
''' Usage: StringResourceBuilder folder minimum-length output.res
''' Each slice is a file "page-offset-size.txt" in the folder, whose bytes are laid at that offset.
''' Everything between and after the slices, up to the minimum length, is spaces.
''' </summary>
Module StringResourceBuilder

    Private Const AspNetStringResource As UShort = &H65

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 3 Then
            Console.Error.WriteLine("StringResourceBuilder: error SR0: usage: StringResourceBuilder folder minimum-length output.res")
            Return 2
        End If
        Dim folder As String = System.IO.Path.GetFullPath(args(0))
        Dim length As Integer = Integer.Parse(args(1))
        Dim output As String = args(2)

        ' Read the slices and check each against the size in its name.
        Dim slices As New List(Of Tuple(Of Integer, Byte(), String))()
        Dim strict As New UTF8Encoding(False, True)
        For Each path As String In Directory.GetFiles(folder, "*.txt")
            Dim parts As String() = System.IO.Path.GetFileNameWithoutExtension(path).Split("-"c)
            Dim offset, size As Integer
            If parts.Length < 3 OrElse Not Integer.TryParse(parts(parts.Length - 2), offset) OrElse Not Integer.TryParse(parts(parts.Length - 1), size) Then
                Return Fail(path, "the name must be page-offset-size.txt")
            End If
            Dim data As Byte() = File.ReadAllBytes(path)
            If data.Length <> size Then
                Return Fail(path, String.Format("holds {0} bytes, its name says {1}", data.Length, size))
            End If
            ' Valid UTF-8 on its own, so no character is split across a slice boundary.
            Try
                strict.GetString(data)
            Catch ex As DecoderFallbackException
                Return Fail(path, "is not valid UTF-8 on its own (a character split at the slice boundary?)")
            End Try
            If size > 0 AndAlso (data(0) And &HC0) = &H80 Then
                Return Fail(path, "starts inside a UTF-8 character")
            End If
            slices.Add(Tuple.Create(offset, data, path))
        Next

        ' Lay them out; slices may not overlap.
        slices.Sort(Function(a, b) a.Item1.CompareTo(b.Item1))
        Dim ending As Integer = 0
        For Each slice In slices
            If slice.Item1 < ending Then
                Return Fail(slice.Item3, String.Format("overlaps the slice before it, which ends at {0}", ending))
            End If
            ending = slice.Item1 + slice.Item2.Length
        Next
        Dim text(Math.Max(length, ending) - 1) As Byte
        For i As Integer = 0 To text.Length - 1
            text(i) = AscW(" "c)
        Next
        For Each slice In slices
            Buffer.BlockCopy(slice.Item2, 0, text, slice.Item1, slice.Item2.Length)
        Next

        ' RES file: an empty entry, then the resource (type 101, name 101, language neutral).
        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(output)))
        Using writer As New BinaryWriter(File.Create(output))
            WriteEntry(writer, 0, 0, 0, New Byte() {})
            WriteEntry(writer, AspNetStringResource, AspNetStringResource, &H30, text)
        End Using
        Console.WriteLine("StringResourceBuilder: {0} slices, {1} bytes -> {2}", slices.Count, text.Length, output)
        Return 0
    End Function

    ''' <summary>
    ''' One RES entry: a 32-byte header (DataSize, HeaderSize, TYPE and NAME as ordinals, DataVersion,
    ''' MemoryFlags, LanguageId, Version, Characteristics), then the data padded to a DWORD.
    ''' </summary>
    Private Sub WriteEntry(ByVal writer As BinaryWriter, ByVal type As UShort, ByVal name As UShort, ByVal memoryFlags As UShort, ByVal data As Byte())
        writer.Write(CUInt(data.Length))
        writer.Write(32UI)
        writer.Write(&HFFFFUS)
        writer.Write(type)
        writer.Write(&HFFFFUS)
        writer.Write(name)
        writer.Write(0UI)
        writer.Write(memoryFlags)
        writer.Write(0US)
        writer.Write(0UI)
        writer.Write(0UI)
        writer.Write(data)
        writer.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub

    Private Function Fail(ByVal path As String, ByVal message As String) As Integer
        ' Same form as a compiler error, so the Exec task reports it as a build error.
        Console.Error.WriteLine("{0}: error SR1: {1}", path, message)
        Return 1
    End Function

End Module
