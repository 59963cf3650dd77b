' Stand-in for Emgu CV 2.x (Emgu.CV.Structure and Emgu.CV.CvEnum), which no registry serves here:
' the colour types, results and options that CoronaSaver passes to the stand-in in CV.vb.
Imports System.Drawing

Namespace Emgu.CV.Structure

    Public Structure Gray
        Public Intensity As Double
    End Structure

    Public Structure Bgr
        Public Blue, Green, Red As Double
        Public Sub New(color As Color)
            Blue = color.B
            Green = color.G
            Red = color.R
        End Sub
    End Structure

    ''' <summary>A detected object: its rectangle and how many raw detections were grouped into it.</summary>
    Public Structure MCvAvgComp
        Public rect As Rectangle
        Public neighbors As Integer
    End Structure

    Public Structure MCvTermCriteria
        Public max_iter As Integer
        Public epsilon As Double
        Public Sub New(maxIteration As Integer, eps As Double)
            max_iter = maxIteration
            epsilon = eps
        End Sub
    End Structure

End Namespace

Namespace Emgu.CV.CvEnum

    Public Enum INTER
        CV_INTER_NN = 0
        CV_INTER_LINEAR = 1
        CV_INTER_CUBIC = 2
    End Enum

    Public Enum HAAR_DETECTION_TYPE
        [DEFAULT] = 0
        DO_CANNY_PRUNING = 1
    End Enum

End Namespace
