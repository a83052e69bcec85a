''' <summary>
''' Drives the main window on the test's own thread, where its default instance lives.
''' </summary>
Friend Module UI

    ''' <summary>A new, shown main window, and new dialogs, with the designer's values.</summary>
    Function fresh() As frmMain
        Global.UPCGenerator1._5.My.MyProject.Forms.frmMain = Nothing
        Global.UPCGenerator1._5.My.MyProject.Forms.frmdpi = Nothing
        Global.UPCGenerator1._5.My.MyProject.Forms.frmChooseType = Nothing
        Dim f As frmMain = Global.UPCGenerator1._5.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Hands each modal form that opens while the test waits in a dialog to act, which must close
    ''' it; message boxes are closed as they come, and their text (Mono's message box keeps it in
    ''' msgbox_text) kept in messages.
    ''' </summary>
    Sub answer(Optional ByVal act As Action(Of Form) = Nothing)
        messages.Clear()
        If timer IsNot Nothing Then timer.Dispose()
        timer = New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If Not form.Modal Or Not form.Visible Then Continue For
                                       If form.GetType().Name = "MessageBoxForm" Or act Is Nothing Then
                                           Dim text As Reflection.FieldInfo = form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           messages.Add(If(text Is Nothing, form.Text, text.GetValue(form)))
                                           form.Close()
                                       Else
                                           act(form)
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Public messages As New List(Of String)
    Private timer As Timer

    ''' <summary>Calls a form's own private event handler, for events a test cannot raise.</summary>
    Sub raise(ByVal form As Object, ByVal handler As String)
        form.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form, EventArgs.Empty})
    End Sub

    ''' <summary>Types code, picks type and presses Create.</summary>
    Sub create(ByVal f As frmMain, ByVal type As String, ByVal code As String, Optional ByVal check As Boolean = False)
        f.comboboxType.SelectedItem = type
        f.txtCode.Text = code
        f.chkChkDig.Checked = check
        f.butCreate.PerformClick()
    End Sub
End Module
