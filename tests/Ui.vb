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

    ''' <summary>Opens the weekly plan editor as the start does (Program.NewSyuuan) for prmTeacher on prmDate; G_DB is closed.</summary>
    Public Function Syuuan(ByVal prmTeacher As String, ByVal prmDate As Date) As PRJ_Syuuan.F_Syuuan
        ComShare.GL.G_TeacherId = prmTeacher
        ComShare.GL.G_ClassId = String.Empty
        ComShare.GL.G_Nen = -1
        ComShare.GL.G_JidoId = String.Empty
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, prmTeacher)
        ComShare.GL.G_TeacherKbn = ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn
        Return PRJ_Syuuan.Program.NewSyuuan(prmDate)
    End Function

    ''' <summary>The first row of the 時数の表示 window that the editor prmEditor opened: subject, this week, term, year.</summary>
    Public Function HoursRow(ByVal prmEditor As PRJ_Syuuan.F_Syuuan) As String
        Dim grid = Find(Of DataGridView)(prmEditor.OwnedForms.OfType(Of PRJ_Syuuan.F_SyuuanJisu).Single(), "grdJisu")
        Return String.Join(" ", grid.Rows(0).Cells.Cast(Of DataGridViewCell).Take(4).Select(Function(c) c.Value))
    End Function

    ''' <summary>Raises a control's event through its protected On… method (prmMethod), as Windows does.</summary>
    Public Sub Raise(ByVal prmControl As Control, ByVal prmMethod As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(prmMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(prmControl, {e})
    End Sub

    ''' <summary>Enters prmText into a box (a subject name into a combo) and leaves it, as the user does.</summary>
    Public Sub Enter(ByVal prmForm As Form, ByVal prmName As String, ByVal prmText As String)
        Dim c As Control = Find(Of Control)(prmForm, prmName)
        c.Text = prmText
        Raise(c, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>Types prmText into a grid cell as the user does (edit, then leave the editor).</summary>
    Public Sub Type(ByVal prmForm As Form, ByVal prmGrid As String, ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmText As String)
        Dim spr = Find(Of ComSpread.ComSpread)(prmForm, prmGrid)
        spr.Focus()
        spr.ActiveSheet.SetActiveCell(prmRow, prmCol)
        spr.EditMode = True
        spr.EditingControl.Text = prmText
        spr.EditMode = False
    End Sub

    ''' <summary>The texts of the named controls of prmForm, joined by spaces.</summary>
    Public Function Text(ByVal prmForm As Form, ParamArray prmNames As String()) As String
        Return String.Join(" ", prmNames.Select(Function(n) Find(Of Control)(prmForm, n).Text))
    End Function

    ''' <summary>The first column of the rows of prmSql (on G_DB), joined by spaces.</summary>
    Public Function Rows(ByVal prmSql As String) As String
        Return String.Join(" ", ComDB.DBGlobal.G_DB.Fill(prmSql).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
    End Function

End Module
