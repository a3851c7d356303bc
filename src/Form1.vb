<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private, so only code in the parts of partial class Form1 can use it.
    ''' </summary>
    Private SendString As String
    Private Geladen As Boolean
    ''' <summary>
    ''' The Windows Forms designer's container for the form's non-visual components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
End Class
