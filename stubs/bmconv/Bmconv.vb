' Stand-in for bmconv.exe, the phone SDK's bitmap converter, which no package serves. The editor
' writes it from its resource bmconv and runs it in the program's folder:
'   bmconv.exe OUT.mbm /c16a.bmp /8b.bmp ...   packs the bitmaps, in order, into one multi-bitmap file
'   bmconv.exe /u IN.mbm a.bmp b.bmp ...       writes them back out under the names given
' The file holds a header (the magic "MBM" and the trailer's offset), then for each bitmap its header
' (width, height, bits a pixel, size of the rows) and its pixel rows, and last the trailer (the count
' and each bitmap's offset). Every bitmap is stored at 24 bits a pixel: the depth flags (/c16, /8 ...)
' are read and not used.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Module Bmconv
    Function Main(ByVal args As String()) As Integer
        Try
            If args(0).ToLower() = "/u" Then
                Unpack(args(1), args.Skip(2).ToArray())
            Else
                Pack(args(0), args.Skip(1).Select(Function(arg) Regex.Match(arg, "^/c?\d+(.+)$").Groups(1).Value).ToArray())
            End If
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("bmconv: " & ex.Message)
            Return 1
        End Try
    End Function

    Private Sub Pack(ByVal target As String, ByVal sources As String())
        Using writer As New BinaryWriter(File.Create(target))
            writer.Write("MBM".ToCharArray())
            writer.Write(CByte(0))
            writer.Write(0)
            Dim offsets As New List(Of Integer)
            For Each source In sources
                offsets.Add(CInt(writer.BaseStream.Position))
                Using bitmap As New Bitmap(source)
                    Dim rows = bitmap.LockBits(New Rectangle(0, 0, bitmap.Width, bitmap.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                    Dim pixels(rows.Stride * bitmap.Height - 1) As Byte
                    Marshal.Copy(rows.Scan0, pixels, 0, pixels.Length)
                    bitmap.UnlockBits(rows)
                    writer.Write(bitmap.Width)
                    writer.Write(bitmap.Height)
                    writer.Write(24)
                    writer.Write(pixels.Length)
                    writer.Write(pixels)
                End Using
            Next
            Dim trailer = CInt(writer.BaseStream.Position)
            writer.Write(offsets.Count)
            offsets.ForEach(Sub(offset) writer.Write(offset))
            writer.Seek(4, SeekOrigin.Begin)
            writer.Write(trailer)
        End Using
    End Sub

    Private Sub Unpack(ByVal source As String, ByVal targets As String())
        Using reader As New BinaryReader(File.OpenRead(source))
            If New String(reader.ReadChars(3)) <> "MBM" Then Throw New InvalidDataException(source & " is no multi-bitmap file.")
            reader.ReadByte()
            reader.BaseStream.Position = reader.ReadInt32()
            Dim offsets = Enumerable.Range(0, reader.ReadInt32()).Select(Function(i) reader.ReadInt32()).ToArray()
            For i = 0 To Math.Min(offsets.Length, targets.Length) - 1
                reader.BaseStream.Position = offsets(i)
                Using bitmap As New Bitmap(reader.ReadInt32(), reader.ReadInt32(), PixelFormat.Format24bppRgb)
                    reader.ReadInt32()
                    Dim pixels = reader.ReadBytes(reader.ReadInt32())
                    Dim rows = bitmap.LockBits(New Rectangle(0, 0, bitmap.Width, bitmap.Height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
                    Marshal.Copy(pixels, 0, rows.Scan0, pixels.Length)
                    bitmap.UnlockBits(rows)
                    bitmap.Save(targets(i), ImageFormat.Bmp)
                End Using
            Next
        End Using
    End Sub
End Module
