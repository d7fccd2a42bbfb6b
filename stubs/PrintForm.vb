' Stand-in for the PrintForm component of Microsoft.VisualBasic.PowerPacks, which cannot be had
' here: no package registry serves that library. It prints a picture of a form, as it is shown,
' on one page of the chosen printer.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    ''' <summary>
    ''' Prints what a form shows on one page, scaled to fit inside the page margins.
    ''' </summary>
    Public Class PrintForm
        Inherits Component

        ''' <summary>Which part of the form is printed.</summary>
        Public Enum PrintOption As Integer
            ''' <summary>Only the inside of the window.</summary>
            ClientAreaOnly = 2
        End Enum

        Private m_oForm As Form
        Private m_sDocumentName As String = "document"
        Private m_lPrintAction As PrintAction = PrintAction.PrintToPrinter
        Private m_oPrinterSettings As PrinterSettings
        Private m_sPrintFileName As String

        ''' <summary>
        ''' Creates the component and adds it to the form's components, so it is disposed with
        ''' the form.
        ''' </summary>
        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        ''' <summary>The form this component belongs to, set by the designer.</summary>
        Public Property Form() As Form
            Get
                Return m_oForm
            End Get
            Set(ByVal value As Form)
                m_oForm = value
            End Set
        End Property

        ''' <summary>
        ''' The name the print job gets in the printer's queue. (Mono does not pass it on: there
        ''' the job is called Untitled.)
        ''' </summary>
        Public Property DocumentName() As String
            Get
                Return m_sDocumentName
            End Get
            Set(ByVal value As String)
                m_sDocumentName = value
            End Set
        End Property

        ''' <summary>Kept for the designer; printing always goes to the printer.</summary>
        Public Property PrintAction() As PrintAction
            Get
                Return m_lPrintAction
            End Get
            Set(ByVal value As PrintAction)
                m_lPrintAction = value
            End Set
        End Property

        ''' <summary>
        ''' The printer and page settings to print with; Nothing prints on the default printer.
        ''' </summary>
        Public Property PrinterSettings() As PrinterSettings
            Get
                Return m_oPrinterSettings
            End Get
            Set(ByVal value As PrinterSettings)
                m_oPrinterSettings = value
            End Set
        End Property

        ''' <summary>Kept for the designer; printing always goes to the printer.</summary>
        Public Property PrintFileName() As String
            Get
                Return m_sPrintFileName
            End Get
            Set(ByVal value As String)
                m_sPrintFileName = value
            End Set
        End Property

        ''' <summary>
        ''' Takes a picture of the form as it is shown now and prints it on one page, as large as
        ''' the page margins allow without changing its proportions.
        ''' </summary>
        Public Sub Print(ByVal printForm As Form, ByVal printFormOption As PrintOption)
            Using oPicture As Bitmap = TakePicture(printForm)
                Using oDocument As New PrintDocument
                    If m_oPrinterSettings IsNot Nothing Then
                        oDocument.PrinterSettings = m_oPrinterSettings
                        ' The caller may have changed the printer's default page, e.g. to
                        ' landscape; the document keeps its own page settings, so copy it.
                        oDocument.DefaultPageSettings.Landscape = m_oPrinterSettings.DefaultPageSettings.Landscape
                    End If
                    oDocument.DocumentName = m_sDocumentName
                    AddHandler oDocument.PrintPage, _
                        Sub(ByVal sender As Object, ByVal e As PrintPageEventArgs)
                            Dim oMargins As Rectangle = e.MarginBounds
                            Dim fScale As Single = Math.Min(CSng(oMargins.Width / oPicture.Width), CSng(oMargins.Height / oPicture.Height))
                            e.Graphics.DrawImage(oPicture, oMargins.X, oMargins.Y, oPicture.Width * fScale, oPicture.Height * fScale)
                            e.HasMorePages = False
                        End Sub
                    oDocument.Print()
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Copies the inside of the form from the screen, after letting it finish drawing (a dialog that has
        ''' just closed may still cover it). Control.DrawToBitmap is no use here: under Mono it
        ''' draws only the form's background, without its controls. A part of the form outside the
        ''' screen stays white, as the screen cannot be copied beyond its edges.
        ''' </summary>
        Private Function TakePicture(ByVal TheForm As Form) As Bitmap
            TheForm.Refresh()
            Application.DoEvents()
            Dim oArea As Rectangle = TheForm.RectangleToScreen(TheForm.ClientRectangle)
            Dim oShown As Rectangle = Rectangle.Intersect(oArea, SystemInformation.VirtualScreen)

            Dim oPicture As New Bitmap(oArea.Width, oArea.Height)
            Using g As Graphics = Graphics.FromImage(oPicture)
                g.Clear(Color.White)
                If Not oShown.IsEmpty Then
                    g.CopyFromScreen(oShown.Location, New Point(oShown.X - oArea.X, oShown.Y - oArea.Y), oShown.Size)
                End If
            End Using
            Return oPicture
        End Function

    End Class

End Namespace
