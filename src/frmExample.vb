Option Strict Off
Option Explicit On 
Public Class frmExample

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' ActiveX controls hosted through AxHost need a single-threaded apartment, so the attribute
	''' must stay on the entry point.
	''' </summary>
	<System.STAThread()> Public Shared Sub Main() 
        System.Windows.Forms.Application.Run(New frmExample())
    End Sub
    Private Sub Display_FrameStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Display.FrameStart

    End Sub
    Private Sub ImageBuffer_ContentModified(ByVal sender As System.Object, ByVal e As AxMatrox.ActiveMIL.IImageEvents_ContentModifiedEvent) Handles ImageBuffer.ContentModified

    End Sub

    ' Constants that define the image 
    Private Const IMAGE_FILE As String = "test.mim"
    Private Const IMAGE_LUMINANCE_OFFSET As Integer = 40
    Private Const IMAGE_MAX_VALUE As Integer = 255

    'Load the initial image and its description into the windows form.
    Private Sub frmExample_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On failure, the text labels and instructions are skipped and the user is told to end.
        Try
            Dim ImageFilePath As String
            ' Load the initial image in its entirety.  
            ' Use the ExampleHelpers helper function to adjust the size 
            ' of the form to fit the loaded image.
            ImageFilePath = Application.ActiveMILImagesPath & IMAGE_FILE
            LeftSubImage.Load(ImageFilePath, False)
            ExampleHelpers.AdjustFormFromImage(Me, ImageBuffer)
            SetDesktopLocation(0, 0)

            ' Draw text overlay. 
            RedBandGraphic.CtlText("TOUCAN")
            GreenBandGraphic.CtlText("TOUCAN")
            BlueBandGraphic.CtlText("TOUCAN")

            ' Settings to end the example
            lblComment.Text = "A color source image was loaded on the left and color text" & _
            " annotations were written in it.  Click <Next> or press <Enter> to continue."
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Click <Next> or press <Enter> to end. ", ex.Source)
            cmdNext.Tag = 0 'Display end because an exception was hit.
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the load step, nothing here catches exceptions, so a failed load or copy propagates
    ''' out of the click handler.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim ImageFilePath As String
        ' Visual Basic array bounds are inclusive, so this holds 201 by 201 bytes, matching the
        ' region size passed to Get and Put.
        Dim LeftData(200, 200) As Byte

        ' After step 2, or after a failed load, Next ends the example.
        If cmdNext.Tag <> 1 Then Close() : Exit Sub

        'Initialize the image buffer and the subimages.
        ImageFilePath = Application.ActiveMILImagesPath & IMAGE_FILE
        ImageBuffer.Load(ImageFilePath, False)
        ' The 201 by 201 extent starting at 0, 0 must not exceed LeftData's bounds.
        ImageBuffer.Get(LeftData, Matrox.ActiveMIL.ImFormatConstants.imSingleBand8Bits, Matrox.ActiveMIL.ImBandConstants.imRed, 0, 0, 201, 201)
        RightSubImage.Put(LeftData, Matrox.ActiveMIL.ImFormatConstants.imSingleBand8Bits, Matrox.ActiveMIL.ImBandConstants.imAllBands, 0, 0, 201, 201)

        SetDesktopLocation(100, 100)

        ' Settings to end the example
        lblComment.Text = "Its luminance was increased using color image processing.  " & vbNewLine & _
            "Click <Next> or press <Enter> to end."
        ExampleHelpers.AdjustStepNumber(Me)
    End Sub
End Class
