' Stand-in for the PowerPacks PrintForm component, which no registry serves: only the members the
' program calls. It prints the form's image on one page through a PrintDocument.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Public Class PrintForm
    Inherits Component

    Public Enum PrintOption
        ClientAreaOnly = 1
        FullWindow = 2
        CompatibleModeClientAreaOnly = 3
        CompatibleModeFullWindow = 4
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

    ''' <summary>Prints the window, or only its client area, scaled to fit one page.</summary>
    Public Sub Print(ByVal printForm As Form, ByVal printFlags As PrintOption)
        Dim image As New Bitmap(printForm.Width, printForm.Height)
        printForm.DrawToBitmap(image, New Rectangle(Point.Empty, printForm.Size))
        If printFlags = PrintOption.ClientAreaOnly Or printFlags = PrintOption.CompatibleModeClientAreaOnly Then
            Dim client As Rectangle = printForm.RectangleToScreen(printForm.ClientRectangle)
            client.Offset(-printForm.Left, -printForm.Top)
            client.Intersect(New Rectangle(Point.Empty, image.Size))
            image = image.Clone(client, image.PixelFormat)
        End If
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
End Class
