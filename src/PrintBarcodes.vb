' Loads active product names from a SQL Server Compact table into a combo box, and when a name is
' picked, looks up that product's 11-character barcode and price to fill the text boxes and the
' on-screen barcode control. A random barcode can be generated instead, which clears the product
' fields. Two buttons build a BarcodeXtraReport from the text boxes and the barcode control's
' text: one opens a preview and one prints directly. Both hook the report's StartPrint event so
' the copy count typed by the user is applied when printing starts. A set of factory functions,
' picked by the BarCodeTypes enum through CreateBarCode, each return an XRBarCode set up for one
' symbology.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraReports.UI

Public Class PrintBarcodes

    ''' <summary>   CreateBarCode method: Create a new barcode image based on the provided
    ''' barcode type and the encoding string. </summary>
    Private Function CreateBarCode(ByVal Type As BarCodeTypes, ByVal Data As String) As XRBarCode
        ' Enum members with no Case below, GS1DataBar and UPCShippingContainer, leave bc as
        ' Nothing, so CreateBarCode returns Nothing for them and callers must handle that.
        Dim bc As XRBarCode = Nothing
        ' Each Case passes the text to the matching factory, which makes a new, separate control
        ' on every call, so returned controls can be placed on different reports without sharing
        ' state.
        Select Case Type
            Case BarCodeTypes.Codabar
                bc = CreateCodabarBarCode(Data)
            Case BarCodeTypes.Code11
                bc = CreateCode11BarCode(Data)
            Case BarCodeTypes.Code39
                bc = CreateCode39BarCode(Data)
            Case BarCodeTypes.Code39Extended
                bc = CreateCode39ExBarCode(Data)
            Case BarCodeTypes.Code93
                bc = CreateCode93BarCode(Data)
            Case BarCodeTypes.Code93Extended
                bc = CreateCode93ExBarCode(Data)
            Case BarCodeTypes.Code128
                bc = CreateCode128BarCode(Data)
            Case BarCodeTypes.EAN8
                bc = CreateEAN8BarCode(Data)
            Case BarCodeTypes.EAN13
                bc = CreateEAN13BarCode(Data)
            Case BarCodeTypes.GS1128
                bc = CreateGS1128BarCode(Data)
            Case BarCodeTypes.DataMatrix
                bc = CreateDataMatrixBarCode(Data)
            Case BarCodeTypes.DataMatrixGS1
                bc = CreateDataMatrixGS1BarCode(Data)
            Case BarCodeTypes.Industrial2of5
                bc = CreateIndustrial2of5BarCode(Data)
            Case BarCodeTypes.IntelligentMail
                bc = CreateIntelligentMailBarCode(Data)
            Case BarCodeTypes.Interleaved2of5
                bc = CreateInterleaved2of5BarCode(Data)
            Case BarCodeTypes.Matrix2of5
                bc = CreateMatrix2of5BarCode(Data)
            Case BarCodeTypes.CodeMSI
                bc = CreateCodeMSIBarCode(Data)
            Case BarCodeTypes.PDF417
                bc = CreatePDF417BarCode(Data)
            Case BarCodeTypes.PostNet
                bc = CreatePostNetBarCode(Data)
            Case BarCodeTypes.QRCode
                bc = CreateQRCodeBarCode(Data)
            Case BarCodeTypes.UPCA
                bc = CreateUPCABarCode(Data)
            Case BarCodeTypes.UPCE0
                bc = CreateUPCE0BarCode(Data)
            Case BarCodeTypes.UPCE1
                bc = CreateUPCE1BarCode(Data)
            Case BarCodeTypes.UPCSupplemental2
                bc = CreateUPCSupplemental2BarCode(Data)
            Case BarCodeTypes.UPCSupplemental5
                bc = CreateUPCSupplemental5BarCode(Data)
        End Select
        Return bc
    End Function


    ''' <summary>   CreateCodabarBarCode method: Create Codabar barcode image.   </summary>
    Public Function CreateCodabarBarCode(ByVal BarCodeText As String) As XRBarCode
        ' Every factory follows the same order: make the control, assign a new generator as
        ' Symbology, set the text and size, then cast Symbology back to the concrete generator to
        ' set options the base type does not expose.
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.CodabarGenerator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 300
        XrBarCodeControl.Height = 100
        ' BN picks the Codabar start and stop characters that frame the encoded text.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.CodabarGenerator).StartStopPair = DevExpress.XtraPrinting.BarCode.CodabarStartStopPair.BN
        ' A ratio of 2.5 makes wide elements 2.5 times the narrow width, so a 1-unit narrow bar
        ' pairs with a 2.5-unit wide bar.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.CodabarGenerator).WideNarrowRatio = 2.5F
        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateCode11BarCode method: Create Code11 barcode image.   </summary>
    Public Function CreateCode11BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Code11Generator
        XrBarCodeControl.Text = BarCodeText
        ' Width and Height are integer sizes in report units. Most linear codes here use 400 by
        ' 100.
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateCode39BarCode method: Create Code39 barcode image.   </summary>
    Public Function CreateCode39BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Code39Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        ' With checksum calculation off, no check character is added, so the bars encode exactly
        ' the supplied text.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Code39Generator).CalcCheckSum = False
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Code39Generator).WideNarrowRatio = 2.5F

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateCode39ExBarCode method: Create Code39Extended barcode image.   </summary>
    Public Function CreateCode39ExBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Code39ExtendedGenerator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        ' The extended variant encodes the full ASCII range by pairing characters. As with plain
        ' Code 39, the checksum is off and the ratio is 2.5.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Code39ExtendedGenerator).CalcCheckSum = False
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Code39ExtendedGenerator).WideNarrowRatio = 2.5F

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateCode93BarCode method: Create Code93 barcode image.   </summary>
    Public Function CreateCode93BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Code93Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        ' Code 93 has no wide/narrow ratio setting here. Only checksum generation is turned off.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Code93Generator).CalcCheckSum = False

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateCode93ExBarCode method: Create Code93Extended barcode image.   </summary>
    Public Function CreateCode93ExBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Code93ExtendedGenerator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Code93ExtendedGenerator).CalcCheckSum = False

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateCode128BarCode method: Create Code128 barcode image.   </summary>
    Public Function CreateCode128BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Code128Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        ' Character set B covers upper- and lower-case printable ASCII, so mixed-case text can be
        ' encoded without switching sets.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Code128Generator).CharacterSet = DevExpress.XtraPrinting.BarCode.Code128Charset.CharsetB
        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateEAN8BarCode method: Create EAN8 barcode image.   </summary>
    Public Function CreateEAN8BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.EAN8Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateEAN13BarCode method: Create EAN13 barcode image.   </summary>
    Public Function CreateEAN13BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.EAN13Generator
        XrBarCodeControl.Text = BarCodeText
        ' EAN-13 gets a narrower, taller box, 275 by 200, than the 400-by-100 default used by most
        ' linear codes.
        XrBarCodeControl.Width = 275
        XrBarCodeControl.Height = 200

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateGS1128BarCode method: Create GS1128 barcode image.   </summary>
    Public Function CreateGS1128BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        ' The GS1-128 symbology is produced by the EAN128Generator class.
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.EAN128Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        ' The generator is reached through its Code128Generator base to fix character set B, the
        ' same setting used for plain Code 128.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Code128Generator).CharacterSet = DevExpress.XtraPrinting.BarCode.Code128Charset.CharsetB

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateDataMatrixBarCode method: Create DataMatrix barcode image.   </summary>
    Public Function CreateDataMatrixBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.DataMatrixGenerator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 150
        ' AutoModule lets the module size be worked out from the control's size, so Width and
        ' Height decide how large the matrix is drawn.
        XrBarCodeControl.AutoModule = True
        ' Text compaction mode packs the input as text characters.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.DataMatrixGenerator).CompactionMode = DevExpress.XtraPrinting.BarCode.DataMatrixCompactionMode.Text
        ' AutoSize lets the generator choose a matrix size large enough for the data, so longer
        ' text gives a larger grid instead of an error for a fixed size.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.DataMatrixGenerator).MatrixSize = DevExpress.XtraPrinting.BarCode.DataMatrixSize.AutoSize

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateDataMatrixGS1BarCode method: Create DataMatrixGS1 barcode image.  </summary>
    Public Function CreateDataMatrixGS1BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.DataMatrixGS1Generator
        ' AutoModule is set before the text and size. Since it is only a flag, the symbol is still
        ' sized from the final Width and Height.
        XrBarCodeControl.AutoModule = True
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.ShowText = True
        XrBarCodeControl.Width = 200
        XrBarCodeControl.Height = 200
        ' A '#' in the text is encoded as the FNC1 separator between GS1 fields, so "AB#CD" gives
        ' AB, FNC1, CD.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.DataMatrixGS1Generator).FNC1Substitute = "#"
        ' HumanReadableText together with ShowText prints the decoded text under the square
        ' symbol.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.DataMatrixGS1Generator).HumanReadableText = True
        ' Matrix size is set through the DataMatrixGenerator base so the GS1 variant also grows to
        ' fit its data.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.DataMatrixGenerator).MatrixSize = DevExpress.XtraPrinting.BarCode.DataMatrixSize.AutoSize

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateIndustrial2of5BarCode method: Create Industrial2of5 barcode image.  </summary>
    Public Function CreateIndustrial2of5BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Industrial2of5Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Industrial2of5Generator).CalcCheckSum = False
        ' The 2-of-5 family uses a wider ratio of 3.0, so a 1-unit narrow element pairs with a
        ' 3-unit wide one.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Industrial2of5Generator).WideNarrowRatio = 3.0F

        Return XrBarCodeControl
    End Function

    ''' <summary>  CreateIntelligentMailBarCode method: Create IntelligentMail barcode image.  </summary>
    Public Function CreateIntelligentMailBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.IntelligentMailGenerator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.ShowText = True
        ' The float properties WidthF and HeightF set a 300 by 50 box, flatter than the other
        ' linear codes, which suits the four-state bar layout.
        XrBarCodeControl.WidthF = 300.0F
        XrBarCodeControl.HeightF = 50.0F
        XrBarCodeControl.AutoModule = True

        Return XrBarCodeControl
    End Function

    ''' <summary> CreateInterleaved2of5BarCode method: Create Interleaved2of5 barcode image.  </summary>
    Public Function CreateInterleaved2of5BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Interleaved2of5Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        ' Checksum off means the digits are encoded as given, with no check digit added.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Interleaved2of5Generator).CalcCheckSum = False
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Interleaved2of5Generator).WideNarrowRatio = 3.0F

        Return XrBarCodeControl
    End Function

    ''' <summary>  CreateMatrix2of5BarCode method: Create Matrix2of5 barcode image.   </summary>
    Public Function CreateMatrix2of5BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.Matrix2of5Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        ' Same settings as the other 2-of-5 variants: no checksum and a 3.0 ratio.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Matrix2of5Generator).CalcCheckSum = False
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.Matrix2of5Generator).WideNarrowRatio = 3.0F

        Return XrBarCodeControl
    End Function

    ''' <summary>  CreateCodeMSIBarCode method: Create CodeMSI barcode image.   </summary>
    Public Function CreateCodeMSIBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.CodeMSIGenerator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100
        ' DoubleModulo10 adds two modulo-10 check digits after the data.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.CodeMSIGenerator).MSICheckSum = DevExpress.XtraPrinting.BarCode.MSICheckSum.DoubleModulo10

        Return XrBarCodeControl
    End Function

    ''' <summary> CreatePDF417BarCode method: Create PDF417 barcode image.    </summary>
    Public Function CreatePDF417BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.PDF417Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 150
        ' AutoModule sizes modules from the 400 by 150 box, which must match the fixed grid set
        ' below.
        XrBarCodeControl.AutoModule = True
        ' One data column with nine rows fixes the grid shape. Data too large for 1 by 9 at this
        ' error level cannot fit.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.PDF417Generator).Columns = 1
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.PDF417Generator).CompactionMode = DevExpress.XtraPrinting.BarCode.PDF417CompactionMode.Text
        ' Level 2 error correction adds recovery codewords, which take up part of the fixed 9-row
        ' capacity.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.PDF417Generator).ErrorCorrectionLevel = DevExpress.XtraPrinting.BarCode.ErrorCorrectionLevel.Level2
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.PDF417Generator).Rows = 9
        ' Keeping TruncateSymbol off keeps the full right-side row patterns, so the symbol is not
        ' cut short.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.PDF417Generator).TruncateSymbol = False
        ' Each row is drawn three times taller than the module width.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.PDF417Generator).YToXRatio = 3.0!

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreatePostNetBarCode method: Create PostNet barcode image.  </summary>
    Public Function CreatePostNetBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        ' PostNet only sets the symbology and size. Any limits on the input come from the
        ' generator.
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.PostNetGenerator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100

        Return XrBarCodeControl
    End Function

    ''' <summary>    CreateQRCodeBarCode method: Create QRCode barcode image.    </summary>
    Public Function CreateQRCodeBarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.QRCodeGenerator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 150
        XrBarCodeControl.AutoModule = True
        ' AlphaNumeric compaction packs digits, upper-case letters and a few symbols efficiently.
        ' Text outside that set does not suit this mode.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.QRCodeGenerator).CompactionMode = DevExpress.XtraPrinting.BarCode.QRCodeCompactionMode.AlphaNumeric
        ' Level Q sets a high level of error recovery, which makes the symbol larger than lower
        ' levels for the same text.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.QRCodeGenerator).ErrorCorrectionLevel = DevExpress.XtraPrinting.BarCode.QRCodeErrorCorrectionLevel.Q
        ' AutoVersion picks the smallest QR version that holds the data at level Q.
        CType(XrBarCodeControl.Symbology, DevExpress.XtraPrinting.BarCode.QRCodeGenerator).Version = DevExpress.XtraPrinting.BarCode.QRCodeVersion.AutoVersion

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateUPCABarCode method: Create UPCA barcode image.   </summary>
    Public Function CreateUPCABarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.UPCAGenerator
        XrBarCodeControl.Text = BarCodeText
        ' UPC-A uses the same 275 by 200 box as EAN-13.
        XrBarCodeControl.Width = 275
        XrBarCodeControl.Height = 200

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateUPCE0BarCode method: Create UPCE0 barcode image.   </summary>
    Public Function CreateUPCE0BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.UPCE0Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateUPCE1BarCode method: Create UPCE1 barcode image.   </summary>
    Public Function CreateUPCE1BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.UPCE1Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 400
        XrBarCodeControl.Height = 100

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateUPCSupplemental2BarCode method: Create UPCSupplemental2 barcode image.   </summary>
    Public Function CreateUPCSupplemental2BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.UPCSupplemental2Generator
        XrBarCodeControl.Text = BarCodeText
        ' Supplemental codes are small add-on symbols, so their boxes are much smaller: 100 by 55
        ' for two digits and 150 by 55 for five.
        XrBarCodeControl.Width = 100
        XrBarCodeControl.Height = 55

        Return XrBarCodeControl
    End Function

    ''' <summary>   CreateUPCSupplemental5BarCode method: Create UPCSupplemental5 barcode image.   </summary>
    Public Function CreateUPCSupplemental5BarCode(ByVal BarCodeText As String) As XRBarCode
        Dim XrBarCodeControl As XRBarCode = New XRBarCode()
        XrBarCodeControl.Symbology = New DevExpress.XtraPrinting.BarCode.UPCSupplemental5Generator
        XrBarCodeControl.Text = BarCodeText
        XrBarCodeControl.Width = 150
        XrBarCodeControl.Height = 55

        Return XrBarCodeControl
    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The combo box is filled once at load. Products added later appear only after
        ' PopulateProducts is called again.
        PopulateProducts()
    End Sub

    Private Sub btnGenerateBarcode_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerateBarcode.Click
        ' The new value goes both to the text box and to the on-screen control, because the print
        ' buttons read the control's text, not the text box.
        txtBarcode.Text = GetRandomBarcode()
        BarCodeControl1.Text = txtBarcode.Text
        ' Product fields are cleared so a label for a generated barcode does not carry a previous
        ' product's name or price.
        cmbProducts.Text = String.Empty
        txtProductName.Text = String.Empty
        txtPrice.Text = String.Empty
    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        ' A new report is made on each click, so each StartPrint handler added below belongs to
        ' that report alone.
        Dim Report1 As New BarcodeXtraReport
        Report1.Label = txtProductName.Text
        Report1.ColorSize = txtColorSize.Text
        Report1.Price = txtPrice.Text
        ' Checksum calculation is turned off on the screen control before its text is copied into
        ' the report's BarcodeData.
        Me.BarCodeControl1.Symbology.CalcCheckSum = False
        Report1.BarcodeData = Me.BarCodeControl1.Text

        ' The handler runs when printing starts from the preview, so the copies box is read at
        ' that moment rather than when the button was clicked.
        AddHandler Report1.PrintingSystem.StartPrint, AddressOf Me.XtraReport1_PrintingSystem_StartPrint
        Report1.ShowPreview()
    End Sub

    Private Sub XtraReport1_PrintingSystem_StartPrint(ByVal sender As Object, ByVal e As DevExpress.XtraPrinting.PrintDocumentEventArgs)
        Try
            ' CShort turns the copies text into a count, so "3" prints three copies. Empty,
            ' non-numeric or out-of-range text such as "abc" or "40000" throws, and the catch
            ' falls back to one copy.
            e.PrintDocument.PrinterSettings.Copies = CShort(txtCopies.Text)
        Catch ex As Exception
            e.PrintDocument.PrinterSettings.Copies = 1
        End Try
    End Sub

    Public Sub PopulateProducts()
        ' The list is cleared first so repeated calls do not add duplicate names.
        cmbProducts.Items.Clear()
        Dim cn As New DBConn
        Try
            cn.Open()
            ' Only active products whose barcode is exactly 11 characters are listed, sorted by
            ' name. This matches the length filter in PopulateBarcode, so every listed name can be
            ' found there.
            Dim dr As SqlCeDataReader = cn.ExecuteReader("Select Name From ProductsManager Where IsActive=1 and len(barcode)=11 Order By Name ")
            While dr.Read
                cmbProducts.Items.Add(dr("Name"))
            End While
            ' The reader is closed inside the Try. If reading fails, the error is shown and the
            ' Finally still closes the connection.
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cn.Close()
        End Try
    End Sub

#Region "Scroll Down"
    Private Sub cmbProducts_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbProducts.KeyUp
        ' Enter runs the lookup for keyboard users. The lookup reads SelectedItem, so typed text
        ' that has not selected a list entry gives an empty name filter.
        If e.KeyCode = Keys.Enter Then
            PopulateBarcode()
        End If
    End Sub

    ''' <summary>
    ''' Choosing from the list runs the same lookup as pressing Enter.
    ''' </summary>
    Private Sub cmbProducts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProducts.SelectedIndexChanged
        PopulateBarcode()
    End Sub

    Public Sub PopulateBarcode()
        ' Fields are reset before the lookup, so a failed or empty lookup leaves them blank with
        ' copies set back to 1.
        txtColorSize.Text = ""
        txtCopies.Text = "1"
        txtPrice.Text = ""
        txtProductName.Text = ""
        If cmbProducts.Text.Trim <> String.Empty Then
            Dim cn As New DBConn
            Try
                cn.Open()
                ' Single quotes in the name are doubled so they fit inside the quoted SQL literal,
                ' e.g. Kid's Tee becomes Kid''s Tee.
                Dim ProductFilter As String = Replace(CStr(cmbProducts.SelectedItem), "'", "''")
                Dim Barcode As Object
                ' The same 11-character filter as the product list is applied. A Nothing result is
                ' treated as no matching product and goes to the Else branch.
                Barcode = cn.ExecuteScalar("Select Barcode from ProductsManager Where len(barcode)=11 and Name='" & ProductFilter & "'")
                If Barcode IsNot Nothing Then
                    txtBarcode.Text = Barcode
                    ' Price comes from a second query on the name alone. "N0" formats it with
                    ' group separators and no decimals, so 1234.6 shows as 1,235 under a culture
                    ' that uses commas. A NULL price makes CDbl throw, and the Catch shows the
                    ' message.
                    txtPrice.Text = CDbl(cn.ExecuteScalar("Select LastSalePriceLoose from ProductsManager Where Name='" & ProductFilter & "'")).ToString("N0")

                    Dim ProductName As String = cmbProducts.SelectedItem
                    txtProductName.Text = ProductName
                    ' Because the query only returns 11-character barcodes, Left keeps the whole
                    ' value, e.g. 12345678901. It would also cut any longer text to 11 characters.
                    BarCodeControl1.Text = Microsoft.VisualBasic.Left(txtBarcode.Text, 11)
                Else
                    ' No product matched the selected name with an 11-character barcode.
                    MsgBox("Barcode not found or barcodes generated from this software can only be printed.")
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                cn.Close()
            End Try
        End If
    End Sub
#End Region

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Builds the same report as the preview button but sends it straight to the printer. The
        ' StartPrint handler still applies the copies count.
        Dim Report1 As New BarcodeXtraReport
        Report1.Label = txtProductName.Text
        Report1.ColorSize = txtColorSize.Text
        Report1.Price = txtPrice.Text
        ' As in the preview path, checksum calculation is turned off on the screen control before
        ' its text is copied.
        Me.BarCodeControl1.Symbology.CalcCheckSum = False
        Report1.BarcodeData = Me.BarCodeControl1.Text
        AddHandler Report1.PrintingSystem.StartPrint, AddressOf Me.XtraReport1_PrintingSystem_StartPrint
        Report1.Print()
    End Sub

    ''' <summary>
    ''' Members are numbered from 0 in declared order, so Codabar is 0 and GS1DataBar is 10.
    ''' Inserting a member in the middle renumbers every member after it.
    ''' </summary>
    Private Enum BarCodeTypes
        Codabar
        Code11
        Code39
        Code39Extended
        Code93
        Code93Extended
        Code128
        EAN8
        EAN13
        GS1128
        GS1DataBar
        DataMatrix
        DataMatrixGS1
        Industrial2of5
        IntelligentMail
        Interleaved2of5
        Matrix2of5
        CodeMSI
        PDF417
        PostNet
        QRCode
        UPCA
        UPCE0
        UPCE1
        UPCSupplemental2
        UPCSupplemental5
        UPCShippingContainer
    End Enum

End Class
