' Gives the form its constructor, disposal and fields: primary screen size read once at creation,
' plus one SQL Server connection, command, adapter and dataset per form instance.
Imports System.Data.SqlClient
Partial Public Class JALRORIA
    Inherits Form

    'Required by the Windows Form Designer

    Private ReadOnly screenWidth = Screen.PrimaryScreen.Bounds.Width
    Private ReadOnly screenHeight = Screen.PrimaryScreen.Bounds.Height
    ''' <summary>
    ''' ReadOnly fixes only these references; the objects themselves can still be configured.
    ''' </summary>
    Private ReadOnly conn As New SqlConnection
    Private ReadOnly da As New SqlDataAdapter
    Private ReadOnly cmd As New SqlCommand
    Private ReadOnly ds As New DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so base cleanup runs even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
