' Stand-in for the IconExtractor library, which NuGet doesn't serve: only what DontSpy's Test window
' uses. It reads the icon groups of a PE file itself, where the library called Windows.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Windows.Forms

Namespace IconExtractor

    ''' <summary>The icons of a Windows executable or DLL, read from the resource table of its PE file.</summary>
    Public Class IconExtractor
        Implements IDisposable

        Private Const RT_ICON As Integer = 3, RT_GROUP_ICON As Integer = 14
        Private data() As Byte
        Private resourceOffset As Integer
        Private sections As New List(Of Integer())

        Public Sub New(ByVal fileName As String)
            data = File.ReadAllBytes(fileName)
            If data.Length < 64 OrElse U16(0) <> &H5A4D OrElse I32(I32(&H3C)) <> &H4550 Then
                Throw New ArgumentException(fileName & " is not a Windows executable or DLL.")
            End If
            Dim pe As Integer = I32(&H3C), optionalHeader As Integer = pe + 24
            ' The resource table is data directory 2, after 96 bytes of a PE32 header or 112 of a PE32+ one.
            Dim resourceRva As Integer = I32(optionalHeader + If(U16(optionalHeader) = &H20B, 112, 96) + 16)
            For i As Integer = 0 To U16(pe + 6) - 1
                Dim s As Integer = optionalHeader + U16(pe + 20) + 40 * i
                sections.Add({I32(s + 12), Math.Max(I32(s + 8), I32(s + 16)), I32(s + 20)})
            Next
            resourceOffset = Offset(resourceRva)
        End Sub

        ''' <summary>The icon of group index, with all its images.</summary>
        Public Function GetIcon(ByVal index As Integer) As Icon
            Dim group() As Byte = Resource(Names(RT_GROUP_ICON)(index))
            Dim icons As List(Of Integer()) = Names(RT_ICON)
            Dim heads As New List(Of Byte()), images As New List(Of Byte())
            For i As Integer = 0 To BitConverter.ToUInt16(group, 4) - 1
                Dim id As Integer = BitConverter.ToUInt16(group, 18 + 14 * i)
                heads.Add(group.Skip(6 + 14 * i).Take(8).ToArray())
                images.Add(Resource(icons.Find(Function(entry) entry(0) = id)))
            Next
            Return MakeIcon(heads, images)
        End Function

        ''' <summary>One icon for each image of icon.</summary>
        Public Shared Function SplitIcon(ByVal icon As Icon) As Icon()
            Dim stream As New MemoryStream
            icon.Save(stream)
            Dim reader As New BinaryReader(stream)
            stream.Position = 4
            Dim result(reader.ReadUInt16() - 1) As Icon
            For i As Integer = 0 To result.Length - 1
                stream.Position = 6 + 16 * i
                Dim head() As Byte = reader.ReadBytes(8), size As Integer = reader.ReadInt32()
                stream.Position = reader.ReadInt32()
                result(i) = MakeIcon(New List(Of Byte()) From {head}, New List(Of Byte()) From {reader.ReadBytes(size)})
            Next
            Return result
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            data = Nothing
        End Sub

        ' An .ico file: its header, a directory entry for each image (the first 8 bytes of the group's
        ' entry, then the image's size and place), then the images.
        Private Shared Function MakeIcon(ByVal heads As List(Of Byte()), ByVal images As List(Of Byte())) As Icon
            Dim stream As New MemoryStream
            Dim writer As New BinaryWriter(stream)
            writer.Write(0S)
            writer.Write(1S)
            writer.Write(CShort(images.Count))
            Dim place As Integer = 6 + 16 * images.Count
            For i As Integer = 0 To images.Count - 1
                writer.Write(heads(i))
                writer.Write(images(i).Length)
                writer.Write(place)
                place += images(i).Length
            Next
            For Each image As Byte() In images
                writer.Write(image)
            Next
            stream.Position = 0
            Return New Icon(stream)
        End Function

        ' The entries of the resource directory at dir: each an id and the place that it points to.
        Private Function Entries(ByVal dir As Integer) As List(Of Integer())
            Dim list As New List(Of Integer())
            For i As Integer = 0 To U16(resourceOffset + dir + 12) + U16(resourceOffset + dir + 14) - 1
                Dim entry As Integer = resourceOffset + dir + 16 + 8 * i
                list.Add({I32(entry), I32(entry + 4) And &H7FFFFFFF})
            Next
            Return list
        End Function

        ' The resources of a type, in the order of the table.
        Private Function Names(ByVal type As Integer) As List(Of Integer())
            Dim typeEntry As Integer() = Entries(0).Find(Function(entry) entry(0) = type)
            Return If(typeEntry Is Nothing, New List(Of Integer()), Entries(typeEntry(1)))
        End Function

        ' The bytes of a resource in its first language.
        Private Function Resource(ByVal name As Integer()) As Byte()
            Dim entry As Integer = resourceOffset + Entries(name(1))(0)(1)
            Dim bytes(I32(entry + 4) - 1) As Byte
            Array.Copy(data, Offset(I32(entry)), bytes, 0, bytes.Length)
            Return bytes
        End Function

        Private Function Offset(ByVal rva As Integer) As Integer
            Dim section As Integer() = sections.Find(Function(s) rva >= s(0) AndAlso rva < s(0) + s(1))
            If rva = 0 OrElse section Is Nothing Then Throw New InvalidDataException("The file has no such resource.")
            Return rva - section(0) + section(2)
        End Function

        Private Function U16(ByVal place As Integer) As Integer
            Return BitConverter.ToUInt16(data, place)
        End Function

        Private Function I32(ByVal place As Integer) As Integer
            Return BitConverter.ToInt32(data, place)
        End Function

    End Class

    ''' <summary>Stands in for the Windows shell's icon picker: a plain dialog with the file name and the icon index.</summary>
    Public Class IconPickerDialog
        Inherits CommonDialog

        Public Property Filename As String = ""
        Public Property IconIndex As Integer

        Public Overrides Sub Reset()
            Filename = ""
            IconIndex = 0
        End Sub

        Protected Overrides Function RunDialog(ByVal hwndOwner As IntPtr) As Boolean
            Using dialog As New Form With {.Text = "Pick an icon", .AutoSize = True},
                  file As New TextBox With {.Width = 300, .Text = Filename},
                  index As New NumericUpDown With {.Maximum = Integer.MaxValue, .Value = IconIndex},
                  ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK},
                  cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                dialog.AcceptButton = ok
                dialog.CancelButton = cancel
                dialog.Controls.Add(New FlowLayoutPanel With {.AutoSize = True})
                dialog.Controls(0).Controls.AddRange({New Label With {.Text = "File:", .AutoSize = True}, file, New Label With {.Text = "Icon index:", .AutoSize = True}, index, ok, cancel})
                If dialog.ShowDialog(Control.FromHandle(hwndOwner)) <> DialogResult.OK Then Return False
                Filename = file.Text
                IconIndex = CInt(index.Value)
                Return True
            End Using
        End Function

    End Class

End Namespace
