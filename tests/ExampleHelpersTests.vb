Imports System.Drawing
Imports System.Windows.Forms
Imports AxMatrox.ActiveMIL
Imports Matrox.ActiveMIL
Imports Xunit

' The tests create forms, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test builds a fresh frmExample, runs one ExampleHelpers.AdjustFormFrom method on it and
''' checks the sizes that result for the display, the buffer, the list and the form.
''' </summary>
Public Class ExampleHelpersTests

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub DigScaleResizesTheBufferAndKeepsItsAllocation(ByVal Allocated As Boolean)
        Using Example As New frmExample
            Dim Digitizer As New AxMDigitizer With {.SizeX = 640, .SizeY = 480, .ScaleX = 0.5, .ScaleY = 0.5, .NumberOfBands = 3}
            Dim Buffer As New AxMImage With {.SizeX = 10, .SizeY = 10}
            ' The upper bounds of 0 give a one-element array, so each Put and Get here moves the
            ' single pixel at the offset given.
            Dim Data(0, 0) As Byte
            If Allocated Then
                Buffer.Allocate()
                ' The marker 9 goes into every band, so after the resize a 0 at 0, 0 shows that
                ' the pixels were allocated anew rather than kept.
                Data(0, 0) = 9
                Buffer.Put(Data, ImFormatConstants.imSingleBand8Bits, ImBandConstants.imAllBands, 0, 0, 1, 1)
            End If

            ExampleHelpers.AdjustFormFromDigScale(Example, Digitizer, Buffer)

            ' A 640 × 480 capture at scale 0.5 gives a 320 × 240 display, and the buffer takes the
            ' same size with the digitizer's three bands.
            Assert.Equal(New Size(320, 240), Example.Display.Size)
            Assert.Equal({320, 240, 3}, {Buffer.SizeX, Buffer.SizeY, Buffer.NumberOfBands})
            Assert.Equal(Allocated, Buffer.IsAllocated)
            If Allocated Then
                ' Freed and allocated anew: the old pixel is gone and the new third band reaches 319, 239.
                Buffer.Get(Data, ImFormatConstants.imSingleBand8Bits, ImBandConstants.imRed, 0, 0, 1, 1)
                Assert.Equal(0, Data(0, 0))
                ' This Get has no Assert: it passes only if band 2 reaches the corner at 319, 239,
                ' so a buffer left at 10 × 10 or with one band throws here.
                Buffer.Get(Data, ImFormatConstants.imSingleBand8Bits, ImBandConstants.imBlue, 319, 239, 1, 1)
            End If
        End Using
    End Sub

    <Fact>
    Public Sub DigSizeTakesTheCaptureSizeButNotTheBands()
        Using Example As New frmExample
            Dim Digitizer As New AxMDigitizer With {.SizeX = 640, .SizeY = 480, .ScaleX = 0.5, .ScaleY = 0.5, .NumberOfBands = 3}
            Dim Buffer As New AxMImage With {.SizeX = 10, .SizeY = 10}
            Buffer.Allocate()

            ExampleHelpers.AdjustFormFromDigSize(Example, Digitizer, Buffer)

            Assert.Equal(New Size(640, 480), Example.Display.Size)
            Assert.Equal({640, 480, 1}, {Buffer.SizeX, Buffer.SizeY, Buffer.NumberOfBands})
            Assert.True(Buffer.IsAllocated)
        End Using
    End Sub

    <Theory>
    <InlineData(300, 300)>
    <InlineData(100, 256)>
    Public Sub HistogramFollowsTheTallerOfListAndImage(ByVal ListHeight As Integer, ByVal ExpectedListHeight As Integer)
        Using Example As New frmExample
            ' IntegralHeight is off so the ListBox keeps exactly the height it is given instead of
            ' snapping to whole rows, which the asserted heights rely on.
            Dim List As New ListBox With {.IntegralHeight = False, .Left = 8, .Width = 300, .Height = ListHeight}

            ExampleHelpers.AdjustFormFromHistogram(Example, List, Example.ImageBuffer, Example.Application.ActiveMILImagesPath & "test.mim")

            Assert.Equal(New Size(256, 256), Example.Display.Size)
            Assert.Equal(ExpectedListHeight, List.Height)
            ' For 300, the form is 256 + 300 + 16 + 8 = 580 wide and 76 + 300 + 8 + 34 = 418 high.
            Assert.Equal(New Size(256 + 300 + 16 + 8, 76 + ExpectedListHeight + 8 + 34), Example.Size)
        End Using
    End Sub

    <Fact>
    Public Sub ImageSizeComesFromTheFileOrTheBufferTimesTheFactors()
        Using Example As New frmExample
            ExampleHelpers.AdjustFormFromImage(Example, Example.ImageBuffer, Example.Application.ActiveMILImagesPath & "test.mim")
            Assert.Equal(New Size(256, 256), Example.Display.Size)

            ' Here the size is the buffer's times the factors: 100 × 3 = 300 wide and 60 × 0.5 =
            ' 30 high.
            ExampleHelpers.AdjustFormFromImage(Example, New AxMImage With {.SizeX = 100, .SizeY = 60}, "", 3, 0.5)
            Assert.Equal(New Size(300, 30), Example.Display.Size)
        End Using
    End Sub

    ' The form is as wide as the image with its margins, or as the button row where that is wider.
    <Theory>
    <InlineData(600, 624)>
    <InlineData(100, 536)>
    Public Sub FormWidthFitsTheWiderOfImageAndButtonRow(ByVal ImageWidth As Integer, ByVal FormWidth As Integer)
        Using Example As New frmExample
            ExampleHelpers.AdjustFormFromImage(Example, New AxMImage With {.SizeX = ImageWidth, .SizeY = 50})

            ' For a 600 image the width is 600 + 16 + 8 = 624; for 100, the image's 124 is
            ' narrower than the button row, which sets 536. The height is 76 + 50 + 8 + 34 = 168.
            Assert.Equal(New Size(FormWidth, 76 + 50 + 8 + 34), Example.Size)
        End Using
    End Sub

End Class
