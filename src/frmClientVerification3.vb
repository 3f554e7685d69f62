' Designer-side part of a Windows form: it releases the designer's component container on disposal
' and declares thirteen DataGridView columns (twelve text, one checkbox), five buttons and a
' private integer client identifier.
Imports MySql.Data.MySqlClient
Imports System

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True) and only
            ' if it was created, since managed objects may already be gone during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base Form still releases its resources even if disposing
            ' the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses subscribe to these controls' events
    ''' automatically.
    ''' </summary>
    Friend WithEvents doc_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_in As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtrandet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents reference As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonStatement2 As System.Windows.Forms.Button
    Friend WithEvents ButtonCreditStatement As System.Windows.Forms.Button
    Friend WithEvents ButtonNotes As System.Windows.Forms.Button
    Friend WithEvents ButtonCoMaker As System.Windows.Forms.Button
    Friend WithEvents ButtonAmortization As System.Windows.Forms.Button

    ''' <summary>
    ''' Starts at 0 until assigned elsewhere in the class.
    ''' </summary>
    Private Client_ID As Integer

End Class
