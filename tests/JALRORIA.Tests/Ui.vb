Imports System.Reflection

''' <summary>What a test needs to drive the program's forms as a user would.</summary>
Friend Module Ui
    ''' <summary>The program's own forms (My.Forms), as the program reaches them.</summary>
    Public ReadOnly Property Forms As Global.JALRORIA.My.MyProject.MyForms
        Get
            Return Global.JALRORIA.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The Excel stand-in that a print form made, from its xlApp field.</summary>
    Public Function ExcelOf(form As Form) As Microsoft.Office.Interop.Excel.Application
        Return form.GetType().GetField("xlApp", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function

    ''' <summary>Raises a grid's CellClick for a cell, as a mouse click does.</summary>
    Public Sub ClickCell(grid As DataGridView, column As Integer, row As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(column, row)})
    End Sub

    ''' <summary>Raises a control's protected On… event method.</summary>
    Public Sub Raise(target As Control, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>
    ''' Runs action; each dialog (MsgBox, InputBox, message box) that it opens is answered with the
    ''' next of replies (typed into its text box, then OK). Returns the texts the dialogs showed.
    ''' </summary>
    Public Function Answering(action As Action, ParamArray replies As String()) As List(Of String)
        Dim shown As New List(Of String)
        Dim queue As New Queue(Of String)(replies)
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not before.Contains(f) AndAlso Not f.IsDisposed AndAlso f.Modal AndAlso f.Visible).ToList()
                    shown.Add(String.Join(" ", Texts(dialog)))
                    Dim reply = If(queue.Count > 0, queue.Dequeue(), "")
                    Dim box = AllControls(dialog).OfType(Of TextBox)().FirstOrDefault()
                    If box IsNot Nothing Then box.Text = reply
                    dialog.DialogResult = DialogResult.OK
                    If dialog.Visible Then dialog.Close()
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return shown
    End Function

    ''' <summary>Runs action; when it opens a dialog of type T, work is done on it and the dialog closed.</summary>
    Public Sub WhileOpen(Of T As Form)(action As Action, work As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog In Application.OpenForms.OfType(Of T)().Where(Function(f) Not f.IsDisposed AndAlso f.Visible).ToList()
                    timer.Stop()
                    work(dialog)
                    dialog.Close()
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>The texts a dialog shows: its controls' and those it draws itself.</summary>
    Private Function Texts(dialog As Form) As IEnumerable(Of String)
        Dim drawn = dialog.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(dialog)))
        Return {dialog.Text}.Concat(AllControls(dialog).Select(Function(c) c.Text)).Concat(drawn).Where(Function(t) Not String.IsNullOrEmpty(t))
    End Function

    ''' <summary>Closes every form the program left open, so the next test starts from the main window alone.</summary>
    Public Sub CloseAll()
        For Each f In Forms.JALRORIA.MdiChildren.Concat(Application.OpenForms.Cast(Of Form)()).Where(Function(o) o IsNot Forms.JALRORIA AndAlso Not o.IsDisposed).ToList()
            f.Close()
            f.Dispose()
        Next
        ' Lets the windows' last messages arrive now rather than inside the next test's dialogs.
        For i = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub
End Module

''' <summary>
''' The tests that drive the program share its main window, which is disposed after the last of them as
''' the program disposes it when it ends; left to the finalizer, Mono's progress bar host crashes the runner.
''' </summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of MainWindowOwner)
End Class

Public Class MainWindowOwner
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.JALRORIA.Dispose()
    End Sub
End Class
