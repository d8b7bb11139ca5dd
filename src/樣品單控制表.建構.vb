Imports System.Data.SqlClient

Partial Public Class 樣品單控制表
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項

    '設定sql物件 
    Private ReadOnly conn As New SqlConnection                                                  '連結資料庫
    Private ReadOnly da As New SqlDataAdapter
    Private ReadOnly cmd As New SqlCommand
    Private ReadOnly ds As New DataSet
    Private ReadOnly ds1 As New DataSet
    Private ReadOnly ds2 As New DataSet
    Private ReadOnly ds4 As New DataSet
    Private ReadOnly ds5 As New DataSet
    Private ReadOnly ds6 As New DataSet

    Public Sub New()
        InitializeComponent()
        ' Taken before the window exists as well as in Load: under Mono, setting it once the window
        ' exists hangs while another MDI child is maximised.
        Me.MdiParent = JALRORIA
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block still runs the base Dispose if releasing the components throws.
        Try
            ' Only on an explicit Dispose; from the finalizer, disposing is False and managed
            ' objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
