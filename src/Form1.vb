<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As a String field this starts as Nothing, not as an empty string, so reads before the first
    ''' assignment must allow for Nothing. Being Private, it is visible throughout Form1 in all its
    ''' partial files, but not from other classes.
    ''' </summary>
    Private SendString As String
    ''' <summary>
    ''' In VB.NET both names take the Boolean type from the single As clause, and both start as
    ''' False.
    ''' </summary>
    Private Geladen As Boolean
    ''' <summary>
    ''' This field stays Nothing until a container is assigned, so any code that reaches components
    ''' through it has to check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
End Class
