Imports System.Drawing
Imports System.Windows.Forms
Imports AxMatrox.ActiveMIL
Imports Matrox.ActiveMIL
Imports Xunit

' The example's steps, run through the form as Main shows it.
Public Class frmExampleTests

    ''' <summary>
    ''' Index B of this array names the band that {Color.R, Color.G, Color.B}(B) reads from the
    ''' file, so bands and colour channels stay paired.
    ''' </summary>
    Private Shared ReadOnly Bands() As ImBandConstants = {ImBandConstants.imRed, ImBandConstants.imGreen, ImBandConstants.imBlue}

    ''' <summary>
    ''' Starts False in each test, because xUnit creates a new instance of the class for every test.
    ''' </summary>
    Private MessageShown As Boolean

    ' Shows the form as Main does; a message box that its Load opens is closed from a timer and noted.
    Private Function Shown(Optional ByVal ImagesPath As String = Nothing) As frmExample
        Dim Example As New frmExample
        If ImagesPath IsNot Nothing Then Example.Application.ActiveMILImagesPath = ImagesPath
        ' A Windows Forms timer ticks on the UI thread only while messages are pumped, so it can
        ' act during Show's Load; leaving the Using disposes it and no later tick runs.
        Using CloseMessage As New Timer With {.Interval = 100}
            AddHandler CloseMessage.Tick, Sub()
                                              For Each Open As Form In Application.OpenForms
                                                  If Open IsNot Example Then
                                                      MessageShown = True
                                                      Open.Close()
                                                      Exit For
                                                  End If
                                              Next
                                          End Sub
            CloseMessage.Start()
            Example.Show()
        End Using
        ' Processes the messages queued while showing before the caller checks the form.
        Application.DoEvents()
        Return Example
    End Function

    ' One band of the region at 0, 0 of an image, read as Next reads it.
    Private Shared Function BandPixels(ByVal Image As AxMImage, ByVal Band As ImBandConstants, ByVal SizeX As Integer, ByVal SizeY As Integer) As Byte(,)
        Dim Data(SizeX - 1, SizeY - 1) As Byte
        Image.Get(Data, ImFormatConstants.imSingleBand8Bits, Band, 0, 0, SizeX, SizeY)
        Return Data
    End Function

    <Fact>
    Public Sub StepOneLoadsThePictureAndWritesTextInEachBand()
        Using Example As frmExample = Shown(), Picture As New Bitmap(Example.Application.ActiveMILImagesPath & "test.mim")
            Assert.False(MessageShown)
            Assert.StartsWith("A color source image was loaded on the left", Example.lblComment.Text)
            Assert.Equal(New Size(512, 256), Example.Display.Size)
            ' With a 512-wide display, the form is wide enough for the display with equal margins
            ' on both sides, or for the button row, whichever is wider, plus 8.
            Dim Width As Integer = Math.Max(512 + 2 * Example.Display.Left, Example.cmdNext.Right + Example.lblStep.Left) + 8
            Assert.Equal(New Size(Width, Example.Display.Bottom + Example.lblStep.Left + 34), Example.Size)

            ' The file's pixels stay but under the text, where the band is 255.
            For B As Integer = 0 To 2
                Dim Pixels(,) As Byte = BandPixels(Example.LeftSubImage, Bands(B), 256, 256)
                Dim TextPixels As Integer = 0
                For X As Integer = 0 To 255
                    For Y As Integer = 0 To 255
                        Dim Color As Color = Picture.GetPixel(X, Y)
                        ' A pixel that differs from the file's channel for this band is counted as
                        ' text and must hold 255.
                        If Pixels(X, Y) <> {Color.R, Color.G, Color.B}(B) Then
                            Assert.Equal(255, Pixels(X, Y))
                            TextPixels += 1
                        End If
                    Next
                Next
                ' Fails if a band kept the file's pixels everywhere, that is, if the text was not
                ' drawn into that band.
                Assert.True(TextPixels > 0, "no text in band " & B)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub StepTwoCopiesTheRedCornerIntoEveryBandOfTheRightImage()
        Using Example As frmExample = Shown(), Picture As New Bitmap(Example.Application.ActiveMILImagesPath & "test.mim")
            Example.cmdNext.PerformClick()

            Assert.Equal("Step 2:", Example.lblStep.Text)
            Assert.StartsWith("Its luminance was increased", Example.lblComment.Text)
            ' Bounds of 200 make a 201 × 201 array, the corner that is compared below.
            Dim Red(200, 200) As Byte
            For X As Integer = 0 To 200
                For Y As Integer = 0 To 200
                    Red(X, Y) = Picture.GetPixel(X, Y).R
                Next
            Next
            For Each Band As ImBandConstants In Bands
                ' The same red channel is expected in the red, green and blue bands alike.
                Assert.Equal(Red, BandPixels(Example.RightSubImage, Band, 201, 201))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SecondNextEnds()
        Using Example As frmExample = Shown()
            Example.cmdNext.PerformClick()
            Assert.False(Example.IsDisposed)
            ' The second click is expected to close the form; disposing it again at End Using does
            ' no harm, as Form.Dispose may be called more than once.
            Example.cmdNext.PerformClick()
            Assert.True(Example.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub AfterAFailedLoadNextEnds()
        ' A new folder under a random name holds no test.mim, so loading fails and the form is
        ' expected to show a message and only offer to end.
        Dim EmptyFolder As String = System.IO.Directory.CreateDirectory(System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())).FullName & System.IO.Path.DirectorySeparatorChar
        Using Example As frmExample = Shown(EmptyFolder)
            Assert.True(MessageShown)
            Example.cmdNext.PerformClick()
            Assert.True(Example.IsDisposed)
        End Using
    End Sub

End Class
