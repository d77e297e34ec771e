Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as Start.Main does, on its own STA thread with a message loop,
''' and runs test steps on that thread, answering the modal dialogs that a step opens.
''' </summary>
Public Module Ui
    Private s_Started As Boolean

    Public Sub StartProgram()
        If s_Started Then Return
        s_Started = True
        Dim t As New Thread(Sub() Start.Main())
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Dim limit = Date.Now.AddSeconds(60)
        ' Start is touched first by the program's own thread, which builds MainForm1.
        Do Until Application.OpenForms.Count > 0 AndAlso Application.OpenForms(0).Visible
            If Date.Now > limit Then Throw New TimeoutException("MainForm did not show")
            Thread.Sleep(50)
        Loop
        Do While g_FormLoadingFLG
            Thread.Sleep(50)
        Loop
    End Sub

    Public ReadOnly Property Main As MainForm
        Get
            StartProgram()
            Return MainForm1
        End Get
    End Property

    ''' <summary>Runs the step on the program's thread and returns its value.</summary>
    Public Function Run(Of T)(f As Func(Of T)) As T
        Return CType(Main.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        Main.Invoke(a)
    End Sub

    ''' <summary>
    ''' Runs the step on the program's thread; each modal form it opens is handed in turn to the
    ''' next answer, on that thread. Fails when a dialog has no answer left or an answer is unused.
    ''' </summary>
    Public Sub RunWith(work As Action, ParamArray answers As Action(Of Form)())
        Dim done As New ManualResetEventSlim(False)
        Dim err As Exception = Nothing
        Dim known As New List(Of Form)
        Run(Sub() known.AddRange(Application.OpenForms.Cast(Of Form)()))
        Main.BeginInvoke(New Action(Sub()
                                        Try
                                            work()
                                        Catch ex As Exception
                                            err = ex
                                        End Try
                                        done.Set()
                                    End Sub))
        Dim used = 0
        Dim limit = Date.Now.AddSeconds(60)
        Do Until done.Wait(50)
            If Date.Now > limit Then Throw New TimeoutException("step did not end")
            Dim dialog As Form = Run(Function() Application.OpenForms.Cast(Of Form)().
                                     LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not known.Contains(f)))
            If dialog Is Nothing Then Continue Do
            If used >= answers.Length Then
                Dim text = Run(Function() Message(dialog))
                Run(Sub() dialog.Close())
                Throw New Xunit.Sdk.XunitException("unexpected dialog: " & dialog.Text & " " & text)
            End If
            Dim answer = answers(used)
            used += 1
            Run(Sub() answer(dialog))
            Do While Run(Function() dialog.Visible) AndAlso Not done.IsSet
                Thread.Sleep(20)
            Loop
        Loop
        If err IsNot Nothing Then Throw New Exception("step threw: " & err.Message, err)
        Assert.Equal(answers.Length, used)
    End Sub

    ''' <summary>An answer that clicks the dialog's button whose text starts with the given text.</summary>
    Public Function Click(buttonText As String, Optional check As Action(Of Form) = Nothing) As Action(Of Form)
        Return Sub(f)
                   If check IsNot Nothing Then check(f)
                   Dim b = AllControls(f).OfType(Of Button)().First(Function(x) x.Text.Replace("&", "").StartsWith(buttonText))
                   b.PerformClick()
               End Sub
    End Function

    ''' <summary>An answer to an InputForm: lets setup check or set it, types the text, presses OK.</summary>
    Public Function Enter(text As String, Optional setup As Action(Of InputForm) = Nothing) As Action(Of Form)
        Return Sub(f)
                   Dim d = DirectCast(f, InputForm)
                   If setup IsNot Nothing Then setup(d)
                   d.InputBox.Text = text
                   d.OKButton.PerformClick()
               End Sub
    End Function

    ''' <summary>An answer that checks that a message box's text holds the part, then presses the button.</summary>
    Public Function Says(part As String, button As String) As Action(Of Form)
        Return Click(button, Sub(f) Assert.Contains(part, Message(f)))
    End Function

    ''' <summary>The text a message box shows, or a form's title.</summary>
    Public Function Message(f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi IsNot Nothing, CStr(fi.GetValue(f)), f.Text)
    End Function

    Public Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function
End Module
