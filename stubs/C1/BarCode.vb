' Stand-in for the C1 barcode control (C1.Win.BarCode.C1BarCode, C1.BarCode.CodeType). The encoding is
' handed on to the ZXing.Net package; the Japanese postal customer code, which ZXing.Net lacks, is drawn
' here as its four kinds of bars.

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
        ''' <summary>
        ''' AdditionalNumber, TextFixedLength and WideToNarrowRatio are only stored and never read
        ''' in this stub, so unlike C1BarCode, where they add a supplemental number, pad the text
        ''' and set the wide-to-narrow bar width ratio, setting them leaves the drawn bars
        ''' unchanged.
        ''' </summary>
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
                If mCodeType = C1.BarCode.CodeType.JapanesePostal Then Return PostalImage()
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
                ' ZXing's Code 128 writer picks its code sets by itself, so this stub does not
                ' hold the symbol to code set A the way C1's Code_128_A type does.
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

        ' Bars of each postal symbol: 1 long, 2 upper half, 3 lower half, 4 timing. Digits 0-9, then "-",
        ' then the control codes CC1-CC8 (values 10-18).
        Private Shared ReadOnly qPostBars() As String = {"144", "114", "132", "312", "123", "141", "321", "213", "231", "411",
            "414", "324", "342", "234", "432", "243", "423", "441", "111"}

        ''' <summary>The customer code: start, 20 symbols (letters as CC1-CC3 and a digit, CC4 fills), check, stop.</summary>
        Private Function PostalImage() As Bitmap
            Dim nSym As New List(Of Integer)
            For Each c As Char In Text.ToUpperInvariant
                Select Case c
                    Case "0"c To "9"c : nSym.Add(AscW(c) - 48)
                    Case "-"c : nSym.Add(10)
                    Case "A"c To "Z"c
                        Dim n As Integer = AscW(c) - 65
                        nSym.Add(11 + n \ 10)
                        nSym.Add(n Mod 10)
                End Select
            Next
            If nSym.Count > 20 Then nSym.RemoveRange(20, nSym.Count - 20)
            Do While nSym.Count < 20
                nSym.Add(14)
            Loop
            nSym.Add((19 - nSym.Sum Mod 19) Mod 19)
            Dim qBars As String = "13" & String.Concat(nSym.Select(Function(n) qPostBars(n))) & "31"
            Dim nH As Integer = Math.Max(Height, 12), nQl As Integer = CInt(QuietZone.Left)
            Dim oBmp As New Bitmap(qBars.Length * 4 + nQl + CInt(QuietZone.Right), nH)
            Using g As Graphics = Graphics.FromImage(oBmp), oBr As New SolidBrush(ForeColor)
                g.Clear(BackColor)
                For i As Integer = 0 To qBars.Length - 1
                    ' Long 0-100 %, upper 0-61 %, lower 39-100 %, timing 39-61 %.
                    Dim sUp As Single = If(qBars(i) = "1"c Or qBars(i) = "2"c, 0, 0.39!)
                    Dim sDown As Single = If(qBars(i) = "1"c Or qBars(i) = "3"c, 1, 0.61!)
                    g.FillRectangle(oBr, nQl + i * 4, sUp * nH, 2, (sDown - sUp) * nH)
                Next
            End Using
            Return oBmp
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
