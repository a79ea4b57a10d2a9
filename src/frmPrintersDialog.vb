''' <summary>
''' Lets the user choose one of the installed printers. The caller reads DialogResult and
''' cboPrinter.Text; with no printer installed the list is empty.
''' </summary>
Public Class frmPrintersDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Preselects printerToUse when it is installed, else the default printer.
    ''' </summary>
    Public Sub New(ByVal printerToUse As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        For Each printer As String In Printing.PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(printer)
        Next
        If printerToUse = "" OrElse Not cboPrinter.Items.Contains(printerToUse) Then
            printerToUse = New Printing.PrinterSettings().PrinterName
        End If
        cboPrinter.SelectedItem = printerToUse
    End Sub

End Class
