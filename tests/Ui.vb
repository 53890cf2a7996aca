Imports System.Reflection
Imports NUnit.Framework

<Assembly: Apartment(Threading.ApartmentState.STA)>
<Assembly: NonParallelizable>

''' <summary>
''' Drives the programs' forms as a user does: finds their designer parts, paints the schedule,
''' presses, moves and releases the mouse on it, and answers the dialogs that open meanwhile.
''' </summary>
Public Module Ui
    Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A form's part by its designer name.</summary>
    Public Function Part(Of T)(owner As Object, name As String) As T
        Dim p = owner.GetType().GetProperty(name, Members Or BindingFlags.DeclaredOnly)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, Members).GetValue(owner), T)
    End Function

    ''' <summary>
    ''' Runs a program's start with its windows answered; once its main window is shown, paints its
    ''' schedules (the first paint raises FirstDraw), checks the window and closes it.
    ''' </summary>
    Public Function RunProgram(main As Type, check As Action(Of Form), ParamArray answers() As DialogResult) As List(Of String)
        Dim failure As Exception = Nothing
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim shown = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Assembly Is main.Assembly AndAlso f.Visible AndAlso Not before.Contains(f))
                                   If shown Is Nothing OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal) Then Return
                                   timer.Stop()
                                   Try
                                       For Each schedule In Descendants(shown).OfType(Of Dbi.WinControl.Schedule.dbiSchedule)()
                                           Paint(schedule)
                                       Next
                                       check(shown)
                                   Catch ex As Exception
                                       failure = ex
                                   End Try
                                   If Not shown.IsDisposed Then shown.Close()
                               End Sub
        timer.Start()
        Dim said = Answering(Sub() main.GetMethod("Main", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, Nothing), answers)
        timer.Dispose()
        If failure IsNot Nothing Then Throw failure
        Return said
    End Function

    Private Function Descendants(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(Descendants(child)))
    End Function

    ''' <summary>
    ''' Runs the action while answering each modal window that opens, in turn, with the given
    ''' results (Cancel once they run out); returns what each window said.
    ''' </summary>
    Public Function Answering(action As Action, ParamArray answers() As DialogResult) As List(Of String)
        Dim said As New List(Of String)
        Dim queue As New Queue(Of DialogResult)(answers)
        Dim timer As New Timer With {.Interval = 60}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   Dim text = dialog.GetType().GetField("msgbox_text", Members)
                                   said.Add(If(dialog.Text = "", dialog.GetType().Name, dialog.Text) & ": " & If(text Is Nothing, "", CStr(text.GetValue(dialog))))
                                   Dim answer = If(queue.Count > 0, queue.Dequeue(), DialogResult.Cancel)
                                   Dim button = dialog.AcceptButton
                                   If answer = DialogResult.OK AndAlso button IsNot Nothing Then
                                       timer.Stop()
                                       dialog.BeginInvoke(Sub()
                                                              timer.Start()
                                                              button.PerformClick()
                                                          End Sub)
                                   Else
                                       dialog.DialogResult = answer
                                   End If
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    ''' <summary>Paints the control once through its own paint path and returns the picture.</summary>
    Public Function Paint(c As Control) As Bitmap
        Dim bmp As New Bitmap(c.Width, c.Height)
        Using g = Graphics.FromImage(bmp)
            GetType(Control).GetMethod("OnPaint", Members).Invoke(c, {New PaintEventArgs(g, c.ClientRectangle)})
        End Using
        Return bmp
    End Function

    ''' <summary>Raises one of the control's mouse events (MouseDown, MouseMove, MouseUp) at a point.</summary>
    Public Sub Mouse(c As Control, action As String, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod("On" & action, Members).Invoke(c, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Presses the left button at one point, moves to another and releases it there.</summary>
    Public Sub Drag(c As Control, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Mouse(c, "MouseDown", x1, y1)
        Mouse(c, "MouseMove", x2, y2)
        Mouse(c, "MouseUp", x2, y2)
    End Sub

    ''' <summary>Shows a form and lets it settle.</summary>
    Public Function Shown(Of T As Form)(f As T) As T
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
