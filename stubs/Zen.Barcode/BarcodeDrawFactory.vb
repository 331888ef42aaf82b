' Stand-in for the Zen Barcode library, which no registry here serves. It holds only the members
' that Form1 calls and hands the drawing to ZXing.Net with the same symbology.

''' <summary>
''' One symbology. Formato is Nothing where ZXing.Net has no writer for it.
''' </summary>
Public Class BarcodeDraw
    Private ReadOnly Formato As BarcodeFormat?

    Friend Sub New(formato As BarcodeFormat?)
        Me.Formato = formato
    End Sub

    ''' <summary>
    ''' Draws text in this symbology. ZXing.Net widens the image where width is below the
    ''' symbol's own.
    ''' </summary>
    Public Function Draw(text As String, width As Integer, height As Integer) As Image
        If Formato Is Nothing Then Throw New NotSupportedException("Simbologia sem escritor no ZXing.Net")
        Dim Escritor As New BarcodeWriter With {.Format = Formato.Value}
        Escritor.Options.Width = width
        Escritor.Options.Height = height
        Return Escritor.Write(text)
    End Function
End Class

Public Class BarcodeDrawFactory
    Public Shared ReadOnly Code11WithChecksum As New BarcodeDraw(Nothing)
    Public Shared ReadOnly Code128WithChecksum As New BarcodeDraw(BarcodeFormat.CODE_128)
    Public Shared ReadOnly Code25InterleavedWithChecksum As New BarcodeDraw(BarcodeFormat.ITF)
    Public Shared ReadOnly Code39WithoutChecksum As New BarcodeDraw(BarcodeFormat.CODE_39)
    Public Shared ReadOnly Code93WithChecksum As New BarcodeDraw(BarcodeFormat.CODE_93)
    Public Shared ReadOnly CodeEan13WithChecksum As New BarcodeDraw(BarcodeFormat.EAN_13)
    Public Shared ReadOnly CodePdf417 As New BarcodeDraw(BarcodeFormat.PDF_417)
    Public Shared ReadOnly CodeQr As New BarcodeDraw(BarcodeFormat.QR_CODE)
End Class
