' Stand-in for System.Windows.Forms.PrintPreviewDialog. Mono's shows an empty preview once a
' PrintDialog has put its own print controller on the document (the page then goes straight to
' the printer), and its Print button does nothing. Compiled into the program only on builds
' outside Windows. It keeps the members the program uses: a preview and a Print button.
Imports System.Drawing.Printing

Namespace Global.System.Windows.Forms

    Public Class PrintPreviewDialog
        Inherits Form

        Public ReadOnly Property PrintPreviewControl As New PrintPreviewControl With {.Dock = DockStyle.Fill}
        Private WithEvents PrintButton As New Button With {.Text = "Print", .Dock = DockStyle.Top}

        Public Sub New()
            Text = "Print preview"
            Controls.Add(PrintPreviewControl)
            Controls.Add(PrintButton)
        End Sub

        Public Property Document As PrintDocument
            Get
                Return PrintPreviewControl.Document
            End Get
            Set(ByVal value As PrintDocument)
                PrintPreviewControl.Document = value
            End Set
        End Property

        ' The preview draws the pages through its own controller, not one a print dialog left behind.
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If Document IsNot Nothing Then
                Document.PrintController = Nothing
                PrintPreviewControl.InvalidatePreview()
            End If
            MyBase.OnLoad(e)
        End Sub

        Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
            Document.PrintController = New StandardPrintController
            Document.Print()
            Document.PrintController = Nothing
        End Sub
    End Class

End Namespace
