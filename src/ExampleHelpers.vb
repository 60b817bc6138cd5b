' Resizes an example form and its display control to fit an image source (a digitizer frame,
' scaled or not, an image file, or an existing buffer) and advances the step label. The digitizer
' variants also resize the image buffer. The buffer is freed first and reallocated only if it was
' allocated before, so an unallocated buffer stays unallocated. All variants except the histogram
' one finish in SetFormSize.
Imports Matrox.ActiveMIL

Friend Module ExampleHelpers

    Public Sub AdjustStepNumber(ByVal Example As frmExample)
        With Example
            ' The step count is kept in cmdNext.Tag, so each call advances it and relabels the
            ' form, e.g. a Tag of 2 becomes "Step 3:".
            .cmdNext.Tag += 1
            .lblStep.Text = "Step " & .cmdNext.Tag & ":"
        End With
    End Sub

    Public Sub AdjustFormFromDigScale(ByVal Example As frmExample, ByVal Digitizer As AxMatrox.ActiveMIL.AxMDigitizer, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage)
        Dim Reallocate As Boolean = False

        ' The display takes the scaled frame size, e.g. SizeX 640 with ScaleX 0.5 gives a width of
        ' 320.
        Example.Display.Width = Digitizer.SizeX * Digitizer.ScaleX
        Example.Display.Height = Digitizer.SizeY * Digitizer.ScaleY

        ' Reallocate records whether the buffer must be allocated again after its size changes.
        If ImageBuffer.IsAllocated Then
            Reallocate = True
            ImageBuffer.Free()
        End If

        ImageBuffer.SizeX = Digitizer.SizeX * Digitizer.ScaleX
        ImageBuffer.SizeY = Digitizer.SizeY * Digitizer.ScaleY
        ImageBuffer.NumberOfBands = Digitizer.NumberOfBands

        If Reallocate Then
            ImageBuffer.Allocate()
        End If

        SetFormSize(Example)

    End Sub


    Public Sub AdjustFormFromDigSize(ByVal Example As frmExample, ByVal Digitizer As AxMatrox.ActiveMIL.AxMDigitizer, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage)
        Dim Reallocate As Boolean = False

        Example.Display.Width = Digitizer.SizeX
        Example.Display.Height = Digitizer.SizeY

        If ImageBuffer.IsAllocated Then
            Reallocate = True
            ImageBuffer.Free()
        End If

        ' Unlike the scaled variant, this one leaves the buffer's band count unchanged.
        ImageBuffer.SizeX = Digitizer.SizeX
        ImageBuffer.SizeY = Digitizer.SizeY

        If Reallocate Then
            ImageBuffer.Allocate()
        End If

        SetFormSize(Example)

    End Sub


    Public Sub AdjustFormFromHistogram(ByVal Example As frmExample, ByVal lstHistogram As ListBox, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage, ByVal filename As String)

        Dim PossibleWidth As Long
        Dim PossibleWidthWithButtons As Long

        With Example

            .Display.Width = ImageBuffer.FileInquire(filename, ImParameterConstants.M_SIZE_X)
            .Display.Height = ImageBuffer.FileInquire(filename, ImParameterConstants.M_SIZE_Y)

            ' lstHistogram.Left is counted twice, as a margin on each side of the list that sits
            ' beside the display.
            PossibleWidth = .Display.Width + lstHistogram.Width + 2 * lstHistogram.Left
            PossibleWidthWithButtons = .cmdNext.Left + .cmdNext.Width + .lblStep.Left

            If PossibleWidthWithButtons > PossibleWidth Then .Width = PossibleWidthWithButtons + 8 Else Example.Width = PossibleWidth + 8

            ' The taller of the display and the list sets the form height. A taller display also
            ' stretches the list to match it.
            If .Display.Height < lstHistogram.Height Then
                .Height = .Display.Top + lstHistogram.Height + .lblStep.Left + 34
            Else
                .Height = .Display.Top + .Display.Height + .lblStep.Left + 34
                lstHistogram.Height = .Display.Height
            End If

        End With

    End Sub


    Public Sub AdjustFormFromImage(ByVal Example As frmExample, ByVal ImageBuffer As AxMatrox.ActiveMIL.AxMImage, Optional ByVal FileName As String = "", Optional ByVal XFactor As Double = 1, Optional ByVal YFactor As Double = 1)
        With Example
            If FileName <> "" Then
                .Display.Width = ImageBuffer.FileInquire(FileName, ImParameterConstants.M_SIZE_X)
                .Display.Height = ImageBuffer.FileInquire(FileName, ImParameterConstants.M_SIZE_Y)
            Else
                .Display.Width = ImageBuffer.SizeX
                .Display.Height = ImageBuffer.SizeY
            End If
            ' The factors apply whichever source supplied the size, e.g. a 512-wide file with
            ' XFactor 2 gives a width of 1024.
            .Display.Width *= XFactor
            .Display.Height *= YFactor
        End With
        SetFormSize(Example)

    End Sub


    Private Sub SetFormSize(ByVal Example As frmExample)

        Dim PossibleWidth As Long
        Dim PossibleWidthWithButtons As Long

        With Example
            ' With Display.Left 8 and a width of 320, PossibleWidth is 336 and the form becomes
            ' 344 wide, unless the button row is wider. lblStep.Left also serves as the bottom
            ' margin, before the extra 34.
            PossibleWidth = .Display.Width + 2 * .Display.Left
            PossibleWidthWithButtons = .cmdNext.Left + .cmdNext.Width + .lblStep.Left

            If PossibleWidthWithButtons > PossibleWidth Then .Width = PossibleWidthWithButtons + 8 Else Example.Width = PossibleWidth + 8
            Example.Height = .Display.Top + .Display.Height + .lblStep.Left + 34
        End With

    End Sub

End Module
