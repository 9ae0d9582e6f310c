' Stand-in for the PowerPacks PrintForm component, which no registry serves: only the members the
' program calls. It prints the form's image on one page through a PrintDocument.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class PrintForm
    Inherits Component

    Public Enum PrintOption
        CompatibleModeClientAreaOnly = 3
    End Enum

    Private Settings As New PrinterSettings

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Property DocumentName As String = "document"
    Public Property Form As Form
    Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
    Public Property PrintFileName As String

    ''' <summary>Never Nothing: assigning Nothing keeps the settings held.</summary>
    Public Property PrinterSettings As PrinterSettings
        Get
            Return Settings
        End Get
        Set(ByVal value As PrinterSettings)
            If value IsNot Nothing Then Settings = value
        End Set
    End Property

    ''' <summary>Prints the form's client area, scaled to fit one page.</summary>
    Public Sub Print(ByVal printForm As Form, ByVal printFlags As PrintOption)
        Dim image As New Bitmap(printForm.ClientSize.Width, printForm.ClientSize.Height)
        Using g As Graphics = Graphics.FromImage(image)
            Draw(printForm, g, Point.Empty)
        End Using
        Settings.PrintToFile = (PrintAction = PrintAction.PrintToFile)
        If Settings.PrintToFile Then Settings.PrintFileName = PrintFileName
        Using document As New PrintDocument
            document.DocumentName = DocumentName
            document.PrinterSettings = Settings
            document.DefaultPageSettings.Landscape = Settings.DefaultPageSettings.Landscape
            AddHandler document.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    Dim scale As Single = Math.Min(1.0F, Math.Min(e.MarginBounds.Width / image.Width, e.MarginBounds.Height / image.Height))
                    e.Graphics.DrawImage(image, e.MarginBounds.Left, e.MarginBounds.Top, image.Width * scale, image.Height * scale)
                End Sub
            document.Print()
        End Using
    End Sub

    ''' <summary>
    ''' Draws a control with DrawToBitmap, then its visible children over it where they stand, as
    ''' Mono's DrawToBitmap draws the control alone.
    ''' </summary>
    Private Sub Draw(ByVal control As Control, ByVal g As Graphics, ByVal at As Point)
        Using image As New Bitmap(Math.Max(control.Width, 1), Math.Max(control.Height, 1))
            control.DrawToBitmap(image, New Rectangle(Point.Empty, control.Size))
            g.DrawImage(image, at)
        End Using
        For i As Integer = control.Controls.Count - 1 To 0 Step -1
            Dim child As Control = control.Controls(i)
            If child.Visible Then Draw(child, g, New Point(at.X + child.Left, at.Y + child.Top))
        Next
    End Sub
End Class
