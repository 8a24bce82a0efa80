' Declares part of a Windows Forms window class with public flag and DotNetBar style fields, a
' constructor that builds its designer controls, and a dispose path that frees the designer
' components before the base form.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors.ComboItem
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar.Controls
Imports System.Drawing.Printing

Partial Public Class notesmanager
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public dragDrp As Boolean = False
    ''' <summary>
    ''' Each form instance gets its own empty style objects, which other code can configure through
    ''' these public fields.
    ''' </summary>
    Public groupStyle As New DevComponents.DotNetBar.ElementStyle()
    Public subItemStyle As New DevComponents.DotNetBar.ElementStyle()
    Public loadDoc As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit dispose call and only when the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
