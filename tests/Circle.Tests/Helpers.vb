<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes every message box and window that the program opens while Run is going, and keeps the
''' texts of the boxes and the names of the windows, so a modal window never stops a test; a file
''' dialog is answered with the name it was given. Start sets up the start folder as FormMain_Load
''' does.
''' </summary>
Public Class Boxes
    Public Shared Shown As New List(Of String)
    Public Shared Windows As New List(Of Form)

    Public Shared Sub Run(action As Action, Optional keep As Form = Nothing)
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        before.Add(keep)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       Shown.Add(f.Text & ": " & f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                       f.Close()
                                   ElseIf f.GetType().Name = "DialogForm" Then
                                       ' A file dialog takes the FileName that the test set before.
                                       f.Controls.OfType(Of Button)().First(Function(b) {"Open", "Save", "OK"}.Contains(b.Text)).PerformClick()
                                   ElseIf Not before.Contains(f) Then
                                       Shown.Add(f.GetType().Name)
                                       Windows.Add(f)
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A fresh start folder state: Curdr as FormMain_Load sets it, no Language.ini or Parameter.ini,
    ''' rapid speeds and the X0-Y0 choice as Parameter.ini would set them.
    ''' </summary>
    Public Shared Function Start() As String
        Shown.Clear()
        Windows.Clear()
        Curdr = Application.StartupPath
        File.Delete(Curdr & "\Language.ini")
        File.Delete(Curdr & "\Parameter.ini")
        English = False
        FastX = 6000 : FastY = 6000 : FastZ = 3000
        G00Hosei = 0 : G01Hosei = 0 : X0Y0 = 0
        Dim work As String = Path.Combine(Path.GetTempPath(), "circle-test")
        If Directory.Exists(work) Then Directory.Delete(work, True)
        Directory.CreateDirectory(work)
        Return work
    End Function

    ''' <summary>
    ''' Shows a window, closing any box its Load opens.
    ''' </summary>
    Public Shared Sub Show(f As Form)
        Run(Sub() f.Show(), f)
    End Sub

    Public Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(5)
        While Not condition() And DateTime.Now < until
            Threading.Thread.Sleep(50)
        End While
        Assert.True(condition())
    End Sub

    ''' <summary>
    ''' Sends a left-button mouse event (OnMouseDown, OnMouseMove or OnMouseUp) to a control.
    ''' </summary>
    Public Shared Sub Mouse(c As Control, name As String, x As Integer, y As Integer)
        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' Reads a plot file into (code, numbers) records up to -9999.
    ''' </summary>
    Public Shared Function Records(file As String) As List(Of Tuple(Of Integer, Double()))
        Dim recs As New List(Of Tuple(Of Integer, Double()))
        Dim lines = IO.File.ReadAllLines(file)
        Dim i As Integer = 0
        While CInt(lines(i)) <> -9999
            recs.Add(Tuple.Create(CInt(lines(i)), lines(i + 1).Split(" "c).Select(Function(s) CDbl(s)).ToArray()))
            i += 2
        End While
        Return recs
    End Function
End Class
