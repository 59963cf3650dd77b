' Defines the Windows Forms designer part of the Entrada form, a Krypton-styled window that
' inherits KryptonForm. It declares the ribbon buttons, list box, panels, text boxes and track bar
' placed on the form, plus private state shared by every part of the partial class. It also
' declares two User32 entry points and the Dispose override that releases the designer's component
' container before the base form's resources.
Imports System.Diagnostics
Imports Emgu.CV
Imports Emgu.CV.CvEnum
Imports System.Threading
Imports system.Runtime.InteropServices
Imports Emgu.CV.UI
Imports Emgu.CV.Structure

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Entrada
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in the partial class attach to these controls, and
    ''' assigning a new instance to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents KryptonRibbonGroupTriple9 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple
    Friend WithEvents KryptonRibbonGroupButton10 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents Hayuda As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KryptonRibbonGroupButton13 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KryptonRibbonGroupButton14 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KListboxConsejos As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents KryptonRibbonGroupButton12 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KryptonRibbonGroupTriple10 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple
    Friend WithEvents KryptonRibbonGroupButton15 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KryptonRibbonGroupButton16 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KryptonRibbonGroupButton17 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KventanaModo As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupCheckBox
    Friend WithEvents Banade As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents Bcerrarconsejos As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents PanelAnadir As Panel
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents Label3 As Label
    Friend WithEvents KryptonRibbonGroupTriple11 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple
    Friend WithEvents Kcreditos As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KryptonRibbonGroupSeparator7 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator
    Friend WithEvents KryptonRibbonGroupSeparator8 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator
    Friend WithEvents Pcreditos As Panel
    Friend WithEvents Ktextbox As ComponentFactory.Krypton.Toolkit.KryptonRichTextBox
    Friend WithEvents KryptonRibbonGroupSeparator9 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupSeparator
    Friend WithEvents KryptonRibbonGroupTriple12 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple
    Friend WithEvents ModoPro As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents Bclave As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents Tclavepro As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents Lclavepro As Label
    Friend WithEvents Bvalidar As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonRibbonGroupButton5 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents KryptonRibbonGroupButton11 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents Tminimizar As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton
    Friend WithEvents Tconsejo As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonRibbonGroup5 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroup
    Friend WithEvents KryptonRibbonGroupTriple13 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTriple
    Friend WithEvents Kporcentaje As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupTrackBar
    Friend WithEvents KryptonRibbonGroupLabel3 As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupLabel
    Friend WithEvents KopcionesFace As ComponentFactory.Krypton.Ribbon.KryptonRibbonGroupButton

    ''' <summary>
    ''' These fields hold state shared by all parts of the class; each starts at its default
    ''' (Nothing, 0 or an empty PointF) until some code assigns it.
    ''' </summary>
    Private version As String
    Private ruta As String
    Dim tiempoventanas As Integer
    Dim currpos As PointF
    Dim buffer As Bitmap
    Dim g As Graphics
    Dim Xanterior As Integer
    Dim Yanterior As Integer

    ''' <summary>
    ''' Calling this locks the interactive Windows session. A nonzero result only means the lock
    ''' request was accepted, since the lock itself happens asynchronously.
    ''' </summary>
    Declare Function LockWorkStation Lib "User32.dll" () As Long

    ''' <summary>
    ''' The empty Shared body is never run, because DllImport binds the call to User32. The POINTAPI
    ''' argument is passed ByRef so the native call can write the cursor's screen coordinates into
    ''' the caller's variable. It therefore needs the Win32 POINT layout of two 32-bit integers. A
    ''' zero result means the call failed.
    ''' </summary>
    <DllImport("User32.dll", EntryPoint:="GetCursorPos")>
    Public Shared Function GetCursorPos(ByRef pt As POINTAPI) As Integer
    End Function

    ''' <summary>
    ''' This attribute makes the debugger step over this method rather than into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even when disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization and the managed container
            ' must not be touched. The container is Nothing when the designer created no
            ' non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
