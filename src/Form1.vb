Imports System
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms
Imports IDAutomation.Windows.Forms.LinearBarCode

Public Class Form1
    Inherits System.Windows.Forms.Form

    Protected OnStartUp As Boolean = False

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        ' Set before InitializeComponent so events raised while the designer assigns initial
        ' control values already see it True.
        OnStartUp = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

End Class
