Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging

Friend Module MswxImage

	Friend Function ToPng(img As Image) As Byte()
		If img Is Nothing Then Return Nothing
		Using ms As New MemoryStream()
			img.Save(ms, ImageFormat.Png)
			Return ms.ToArray()
		End Using
	End Function

	Friend Function FromPng(bytes As Byte()) As Image
		If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
		Using ms As New MemoryStream(bytes)
			Using tmp As Image = Image.FromStream(ms)
				' An image from FromStream needs its stream kept open. Copying into a new Bitmap
				' detaches it before the stream is disposed.
				Return New Bitmap(tmp)
			End Using
		End Using
	End Function

End Module
