Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging

Friend Module MswxImage

	' Names of the parts inside the .mswx archive. Saved files refer to their parts by these
	' names, so they must stay as they are.
	Friend Const PartTitolo As String = "images/titolo.png"
	Friend Const PartLocalizzazione As String = "images/localizzazione.png"
	Friend Const PartLogo As String = "images/logo.png"
	Friend Const PartSpettroImg As String = "images/spettro.png"
	Friend Const PartPickingImg As String = "images/picking.png"
	Friend Const PartMappa As String = "data/mappe.bin"
	Friend Const PartInversImg As String = "images/inversione.png"
	Friend Const PartProfiloImg As String = "images/profilo.png"
	''' <summary>
	''' Prefix of the texture of a layer: the layer's number and ".png" follow.
	''' </summary>
	Friend Const PartTextureLayer As String = "images/texture_strato_"
	Friend Const PartFunzTrasf As String = "images/funzione_trasferimento.png"
	Friend Const PartInputSamples As String = "data/campioni.bin"
	Friend Const PartInputImg As String = "images/tracce.png"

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
