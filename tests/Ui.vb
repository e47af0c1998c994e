''' <summary>
''' Drives the modal windows that a screen opens (message boxes, file dialogs, sub-dialogs): each
''' call waits for the next form that opens on top and hands it to the action.
''' </summary>
Public Module Ui

    ''' <summary>When a form other than those open now appears, runs prmAct on it (once).</summary>
    Public Sub OnNextForm(ByVal prmAct As Action(Of Form))
        Dim before As Form() = Application.OpenForms.Cast(Of Form).ToArray()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) Not before.Contains(x) AndAlso x.Visible)
                               If f Is Nothing Then Return
                               t.Stop()
                               t.Dispose()
                               prmAct(f)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Clicks a control as the user does (its Click event, for controls without PerformClick).</summary>
    Public Sub Click(ByVal prmControl As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(prmControl, {EventArgs.Empty})
    End Sub

    ''' <summary>The control named prmName inside prmForm.</summary>
    Public Function Find(Of T As Control)(ByVal prmForm As Control, ByVal prmName As String) As T
        Return DirectCast(prmForm.Controls.Find(prmName, True)(0), T)
    End Function

    ''' <summary>Answers the next message box with prmResult; returns a function giving its text.</summary>
    Public Function AnswerMessage(ByVal prmResult As DialogResult) As Func(Of String)
        Dim text As String = Nothing
        OnNextForm(Sub(f)
                       text = String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text))
                       f.DialogResult = prmResult
                   End Sub)
        Return Function() text
    End Function

    ''' <summary>Answers a file dialog (Mono's Save/Open window prmForm) with the file prmPath.</summary>
    Public Sub AnswerFileDialog(ByVal prmForm As Form, ByVal prmPath As String)
        Dim ctls = prmForm.Controls.Cast(Of Control)()
        ctls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = prmPath
        ctls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
    End Sub

End Module
