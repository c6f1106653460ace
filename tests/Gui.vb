' Drives the program's windows as a user does. The windows share one display, so the tests run
' one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Gui

    ' Runs body on a thread of its own, as the program's Sub Main runs, and rethrows its failure.
    Sub OnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(Sub()
                                               Try
                                                   body()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                           End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' Runs body on a shown Form1, and closes it after.
    Sub WithForm1(ByVal body As Action(Of Form))
        OnUiThread(Sub()
                       Using form As New xml2kml.Form1
                           form.Show()
                           body(form)
                       End Using
                   End Sub)
    End Sub

    Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' Clicks the button and hands each modal window that opens, in turn, to the next answer. A
    ' window that no answer expects, or that its answer leaves open, fails the test.
    Sub Click(ByVal form As Form, ByVal button As String, ByVal ParamArray answers() As Action(Of Form))
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim modal As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                                   If modal Is Nothing Then Exit Sub
                                   timer.Stop()
                                   Try
                                       pending.Dequeue()(modal)
                                   Catch ex As Exception
                                       failure = If(failure, ex)
                                       modal.Close()
                                   End Try
                                   timer.Start()
                               End Sub
        timer.Start()
        Find(Of Button)(form, button).PerformClick()
        timer.Dispose()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.Empty(pending)
    End Sub

    ' Types path into a file dialog's file name box and presses its Open or Save button.
    Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ' Checks the text of a message box (Mono draws it from a field of its form), then presses OK.
    Function ExpectMessage(ByVal text As String) As Action(Of Form)
        Return Sub(box)
                   Assert.Equal(text, box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                   box.AcceptButton.PerformClick()
               End Sub
    End Function

    Function TestData(ByVal name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name)
    End Function

    Function NewOutputPath() As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    End Function

End Module
