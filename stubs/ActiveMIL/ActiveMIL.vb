' Stand-in for the ActiveMIL imaging controls, which can't be had here (no COM, no capture board).
' It holds only the members that MImageColor calls and does their work in memory: images, child
' images, file loading, Get/Put, text drawing and a display. Saved control state is ignored.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Text
Imports System.IO
Imports System.Windows.Forms
Imports Matrox.ActiveMIL

Namespace Matrox.ActiveMIL

    Public Enum ImParameterConstants
        M_SIZE_X
        M_SIZE_Y
    End Enum

    Public Enum ImFormatConstants
        ' 8 bits, one plane: array element (x, y) is pixel x, y.
        imSingleBand8Bits = 65280
    End Enum

    Public Enum ImBandConstants
        imRed = 8192
        imGreen = 16384
        imBlue = 32768
        imAllBands = 131072
    End Enum

End Namespace

Namespace AxMatrox.ActiveMIL

    ' What every control shares: a place on the form, BeginInit/EndInit, and saved ActiveX state,
    ' which can't be read here and is taken and ignored.
    Public Class AxControl
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AxMSystem
        Inherits AxControl
    End Class

    Public Class AxMApplication
        Inherits AxControl

        ' CodeBase is where the assembly was loaded from, also when a test runner shadow-copies it.
        Public Property ActiveMILImagesPath As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(AxMApplication).Assembly.CodeBase).LocalPath), "Images") & Path.DirectorySeparatorChar
    End Class

    ' A capture device; there is none here, so its settings are plain values.
    Public Class AxMDigitizer
        Inherits AxControl

        Public Property SizeX As Integer
        Public Property SizeY As Integer
        Public Property ScaleX As Double
        Public Property ScaleY As Double
        Public Property NumberOfBands As Integer
    End Class

    Public Class IImageEvents_ContentModifiedEvent
    End Class

    Public Class AxMImage
        Inherits AxControl

        Public Event ContentModified(ByVal sender As Object, ByVal e As IImageEvents_ContentModifiedEvent)

        ' A child image has no pixels of its own: it shares its parent's, moved by its offset and,
        ' with a Band, narrowed to that band.
        Public Property ParentImage As AxMImage
        Public Property OffsetX As Integer
        Public Property OffsetY As Integer
        Public Property Band As ImBandConstants

        Private mSizeX As Integer
        Private mSizeY As Integer
        Private mNumberOfBands As Integer = 1
        Private mPixels As Byte(,,)

        Public Property SizeX As Integer
            Get
                If mSizeX = 0 AndAlso ParentImage IsNot Nothing Then Return ParentImage.SizeX
                Return mSizeX
            End Get
            Set(ByVal Value As Integer)
                mSizeX = Value
            End Set
        End Property

        Public Property SizeY As Integer
            Get
                If mSizeY = 0 AndAlso ParentImage IsNot Nothing Then Return ParentImage.SizeY
                Return mSizeY
            End Get
            Set(ByVal Value As Integer)
                mSizeY = Value
            End Set
        End Property

        Public Property NumberOfBands As Integer
            Get
                If Band <> 0 Then Return 1
                If ParentImage IsNot Nothing Then Return ParentImage.NumberOfBands
                Return mNumberOfBands
            End Get
            Set(ByVal Value As Integer)
                mNumberOfBands = Value
            End Set
        End Property

        Public ReadOnly Property IsAllocated As Boolean
            Get
                If ParentImage IsNot Nothing Then Return ParentImage.IsAllocated
                Return mPixels IsNot Nothing
            End Get
        End Property

        Public Sub Allocate()
            mPixels = New Byte(NumberOfBands - 1, SizeX - 1, SizeY - 1) {}
        End Sub

        Public Sub Free()
            mPixels = Nothing
        End Sub

        Public Overrides Sub EndInit()
            If ParentImage Is Nothing AndAlso SizeX > 0 AndAlso SizeY > 0 Then Allocate()
        End Sub

        Friend Property Pixel(ByVal BandIndex As Integer, ByVal X As Integer, ByVal Y As Integer) As Byte
            Get
                If ParentImage Is Nothing Then Return mPixels(BandIndex, X, Y)
                Return ParentImage.Pixel(ParentBand(BandIndex), X + OffsetX, Y + OffsetY)
            End Get
            Set(ByVal Value As Byte)
                If ParentImage Is Nothing Then
                    mPixels(BandIndex, X, Y) = Value
                Else
                    ParentImage.Pixel(ParentBand(BandIndex), X + OffsetX, Y + OffsetY) = Value
                End If
            End Set
        End Property

        Private Function ParentBand(ByVal BandIndex As Integer) As Integer
            If Band = 0 Then Return BandIndex
            Return BandNumber(Band)
        End Function

        Private Shared ReadOnly ColourBands() As ImBandConstants = {ImBandConstants.imRed, ImBandConstants.imGreen, ImBandConstants.imBlue}

        Private Shared Function BandNumber(ByVal Band As ImBandConstants) As Integer
            Return Array.IndexOf(ColourBands, Band)
        End Function

        ' Copies the file in from 0, 0, clipped to the image: bands 0, 1, 2 from red, green, blue.
        Public Sub Load(ByVal FileName As String, ByVal Allocate As Boolean)
            Using Picture As New Bitmap(FileName)
                If Allocate OrElse Not IsAllocated Then
                    SizeX = Picture.Width
                    SizeY = Picture.Height
                    NumberOfBands = 3
                    Me.Allocate()
                End If
                Dim Bands As Integer = NumberOfBands
                For X As Integer = 0 To Math.Min(SizeX, Picture.Width) - 1
                    For Y As Integer = 0 To Math.Min(SizeY, Picture.Height) - 1
                        Dim Color As Color = Picture.GetPixel(X, Y)
                        Dim Values() As Byte = {Color.R, Color.G, Color.B}
                        For B As Integer = 0 To Bands - 1
                            Pixel(B, X, Y) = Values(B)
                        Next
                    Next
                Next
            End Using
            OnContentModified()
        End Sub

        Public Function FileInquire(ByVal FileName As String, ByVal Parameter As ImParameterConstants) As Integer
            Using Picture As New Bitmap(FileName)
                If Parameter = ImParameterConstants.M_SIZE_X Then Return Picture.Width
                Return Picture.Height
            End Using
        End Function

        ''' <summary>
        ''' Format is taken and ignored in this stub, which always reads one byte per element with
        ''' Data(x, y) as pixel x, y, whereas the ActiveMIL control lays out Data by the format it
        ''' is given.
        ''' </summary>
        Public Sub [Get](ByVal Data As Byte(,), ByVal Format As ImFormatConstants, ByVal Band As ImBandConstants, ByVal OffsetX As Integer, ByVal OffsetY As Integer, ByVal SizeX As Integer, ByVal SizeY As Integer)
            Dim BandIndex As Integer = BandNumber(Band)
            For X As Integer = 0 To SizeX - 1
                For Y As Integer = 0 To SizeY - 1
                    Data(X, Y) = Pixel(BandIndex, OffsetX + X, OffsetY + Y)
                Next
            Next
        End Sub

        ''' <summary>
        ''' As in Get, Format is ignored in this stub and Data is always taken as one byte per
        ''' element indexed (x, y), whereas the ActiveMIL control reads Data in the layout that
        ''' Format names.
        ''' </summary>
        Public Sub Put(ByVal Data As Byte(,), ByVal Format As ImFormatConstants, ByVal Band As ImBandConstants, ByVal OffsetX As Integer, ByVal OffsetY As Integer, ByVal SizeX As Integer, ByVal SizeY As Integer)
            For B As Integer = 0 To NumberOfBands - 1
                If Band = ImBandConstants.imAllBands OrElse B = BandNumber(Band) Then
                    For X As Integer = 0 To SizeX - 1
                        For Y As Integer = 0 To SizeY - 1
                            Pixel(B, OffsetX + X, OffsetY + Y) = Data(X, Y)
                        Next
                    Next
                End If
            Next
            OnContentModified()
        End Sub

        ' Raised by the image whose pixels changed and by each of its parents.
        Friend Sub OnContentModified()
            RaiseEvent ContentModified(Me, New IImageEvents_ContentModifiedEvent)
            If ParentImage IsNot Nothing Then ParentImage.OnContentModified()
        End Sub
    End Class

    Public Class AxMGraphicContext
        Inherits AxControl

        Public Property Image As AxMImage
        Public Property PositionX As Integer
        Public Property PositionY As Integer
        Public Property ForegroundColor As Integer

        ' Draws the text in the control's font at PositionX, PositionY: in each band of Image, the
        ' pixels under the glyphs take ForegroundColor.
        Public Sub CtlText(ByVal Text As String)
            Using Glyphs As New Bitmap(Image.SizeX, Image.SizeY), Canvas As Graphics = Graphics.FromImage(Glyphs)
                Canvas.TextRenderingHint = TextRenderingHint.SingleBitPerPixelGridFit
                Canvas.DrawString(Text, Me.Font, Brushes.White, PositionX, PositionY)
                For X As Integer = 0 To Glyphs.Width - 1
                    For Y As Integer = 0 To Glyphs.Height - 1
                        If Glyphs.GetPixel(X, Y).A > 127 Then
                            For B As Integer = 0 To Image.NumberOfBands - 1
                                Image.Pixel(B, X, Y) = CByte(ForegroundColor)
                            Next
                        End If
                    Next
                Next
            End Using
            Image.OnContentModified()
        End Sub
    End Class

    ' Paints its image: three bands as red, green and blue, one as grey.
    Public Class AxMDisplay
        Inherits AxControl

        Public Event FrameStart As EventHandler

        Private WithEvents mImage As AxMImage

        Public Property Image As AxMImage
            Get
                Return mImage
            End Get
            Set(ByVal Value As AxMImage)
                mImage = Value
                Invalidate()
            End Set
        End Property

        Private Sub mImage_ContentModified(ByVal sender As Object, ByVal e As IImageEvents_ContentModifiedEvent) Handles mImage.ContentModified
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            RaiseEvent FrameStart(Me, EventArgs.Empty)
            If mImage Is Nothing OrElse Not mImage.IsAllocated Then Return
            Dim Bands As Integer = mImage.NumberOfBands
            Using Picture As New Bitmap(mImage.SizeX, mImage.SizeY)
                For X As Integer = 0 To Picture.Width - 1
                    For Y As Integer = 0 To Picture.Height - 1
                        Dim Red As Byte = mImage.Pixel(0, X, Y)
                        If Bands = 3 Then
                            Picture.SetPixel(X, Y, Color.FromArgb(Red, mImage.Pixel(1, X, Y), mImage.Pixel(2, X, Y)))
                        Else
                            Picture.SetPixel(X, Y, Color.FromArgb(Red, Red, Red))
                        End If
                    Next
                Next
                e.Graphics.DrawImage(Picture, 0, 0)
            End Using
        End Sub
    End Class

End Namespace

Namespace AxMatrox.ActiveMIL.ImageProcessing

    Public Class AxMImageProcessing
        Inherits AxControl
    End Class

End Namespace
