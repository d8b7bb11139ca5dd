Imports System.Data.SqlClient

Partial Public Class 系統使用者管理
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        ' Taken before the window exists as well as in Load: under Mono, setting it once the window
        ' exists hangs while another MDI child is maximised.
        Me.MdiParent = JALRORIA
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Private ReadOnly conn As New SqlConnection
    Private ReadOnly da As New SqlDataAdapter
    Private ReadOnly cmd As New SqlCommand
    Private ReadOnly ds As New DataSet

End Class
