' Stand-in for the C1 barcode control (C1.Win.BarCode.C1BarCode, C1.BarCode.CodeType). The encoding is
' handed on to the ZXing.Net package; the Japanese postal code, which ZXing.Net lacks, is drawn plainly as
' its text.

Namespace C1.BarCode
    Public Enum CodeType
        EAN_8
        EAN_13
        Code39
        Code_128_A
        Code25intlv
        Codabar
        JapanesePostal
        QRCode
    End Enum
End Namespace

Namespace C1.Win.BarCode

    Public Class QuietZone
        Public Property Left As Double
        Public Property Top As Double
        Public Property Right As Double
        Public Property Bottom As Double
    End Class

    Public Class C1BarCode
        Inherits Control

        Private mCodeType As C1.BarCode.CodeType = C1.BarCode.CodeType.Code39
        Public ReadOnly Property QuietZone As New QuietZone
        Public Property AdditionalNumber As String
        Public Property TextFixedLength As Integer
        Public Property WideToNarrowRatio As Double = 2
        Public Property CheckSumEnabled As Boolean

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property CodeType As C1.BarCode.CodeType
            Get
                Return mCodeType
            End Get
            Set(ByVal value As C1.BarCode.CodeType)
                mCodeType = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        ''' <summary>A new picture of the code for Text and CodeType (white when the text can't be encoded).</summary>
        Public ReadOnly Property Image As Image
            Get
                Dim oBmp As Bitmap
                If mCodeType = C1.BarCode.CodeType.JapanesePostal Then
                    Dim oSz As Size = TextRenderer.MeasureText(Text, Font)
                    oBmp = New Bitmap(Math.Max(oSz.Width, 1), Math.Max(oSz.Height, 1))
                    Using g As Graphics = Graphics.FromImage(oBmp)
                        g.Clear(BackColor)
                        TextRenderer.DrawText(g, Text, Font, Point.Empty, ForeColor)
                    End Using
                    Return oBmp
                End If
                Dim oMtx As ZXing.Common.BitMatrix = Nothing
                Try
                    oMtx = Encode()
                Catch ex As Exception
                End Try
                If oMtx Is Nothing Then
                    oBmp = New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                    Using g As Graphics = Graphics.FromImage(oBmp)
                        g.Clear(BackColor)
                    End Using
                    Return oBmp
                End If
                ' A 2-D code gets 3 pixels a module; a 1-D code 2 pixels a module and the control's height.
                Dim b2D As Boolean = mCodeType = C1.BarCode.CodeType.QRCode
                Dim nMod As Integer = If(b2D, 3, 2)
                Dim nQl As Integer = CInt(QuietZone.Left), nQt As Integer = CInt(QuietZone.Top)
                Dim nH As Integer = If(b2D, oMtx.Height * nMod, Math.Max(Height - nQt - CInt(QuietZone.Bottom), 10))
                oBmp = New Bitmap(oMtx.Width * nMod + nQl + CInt(QuietZone.Right), nH + nQt + CInt(QuietZone.Bottom))
                Using g As Graphics = Graphics.FromImage(oBmp), oBr As New SolidBrush(ForeColor)
                    g.Clear(BackColor)
                    For x As Integer = 0 To oMtx.Width - 1
                        If b2D Then
                            For y As Integer = 0 To oMtx.Height - 1
                                If oMtx(x, y) Then g.FillRectangle(oBr, nQl + x * nMod, nQt + y * nMod, nMod, nMod)
                            Next
                        ElseIf oMtx(x, 0) Then
                            g.FillRectangle(oBr, nQl + x * nMod, nQt, nMod, nH)
                        End If
                    Next
                End Using
                Return oBmp
            End Get
        End Property

        Private Function Encode() As ZXing.Common.BitMatrix
            Dim qTxt As String = Text
            Dim eFmt As ZXing.BarcodeFormat
            Select Case mCodeType
                Case C1.BarCode.CodeType.EAN_8 : eFmt = ZXing.BarcodeFormat.EAN_8
                Case C1.BarCode.CodeType.EAN_13 : eFmt = ZXing.BarcodeFormat.EAN_13
                Case C1.BarCode.CodeType.Code39
                    eFmt = ZXing.BarcodeFormat.CODE_39
                    If CheckSumEnabled Then qTxt &= Code39Check(qTxt)
                Case C1.BarCode.CodeType.Code_128_A : eFmt = ZXing.BarcodeFormat.CODE_128
                Case C1.BarCode.CodeType.Code25intlv
                    eFmt = ZXing.BarcodeFormat.ITF
                    If CheckSumEnabled Then qTxt &= Mod10Check(qTxt)
                    If qTxt.Length Mod 2 = 1 Then qTxt = "0" & qTxt
                Case C1.BarCode.CodeType.Codabar : eFmt = ZXing.BarcodeFormat.CODABAR
                Case Else : eFmt = ZXing.BarcodeFormat.QR_CODE
            End Select
            Dim oHints As New Dictionary(Of ZXing.EncodeHintType, Object) From {{ZXing.EncodeHintType.MARGIN, 0}}
            If eFmt = ZXing.BarcodeFormat.QR_CODE Then oHints.Add(ZXing.EncodeHintType.CHARACTER_SET, "UTF-8")
            Return New ZXing.MultiFormatWriter().encode(qTxt, eFmt, 0, 0, oHints)
        End Function

        Private Shared Function Code39Check(ByVal qTxt As String) As String
            Const qSet As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%"
            Dim nSum As Integer = 0
            For Each c As Char In qTxt.ToUpperInvariant
                nSum += Math.Max(qSet.IndexOf(c), 0)
            Next
            Return qSet(nSum Mod 43)
        End Function

        ''' <summary>The modulus 10 check digit (weights 3 and 1 from the right).</summary>
        Private Shared Function Mod10Check(ByVal qTxt As String) As String
            Dim nSum As Integer = 0
            For i As Integer = 0 To qTxt.Length - 1
                nSum += Val(qTxt(qTxt.Length - 1 - i)) * If(i Mod 2 = 0, 3, 1)
            Next
            Return CStr((10 - nSum Mod 10) Mod 10)
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(BackColor)
            Using oImg As Image = Image
                e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                e.Graphics.DrawImage(oImg, ClientRectangle)
            End Using
        End Sub
    End Class

End Namespace
