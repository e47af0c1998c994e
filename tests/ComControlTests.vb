Imports Xunit

''' <summary>
''' Each test opens a shared control against a fresh TestDb and asserts on what the control shows,
''' or on what it stores through the ComDB.DBGlobal globals.
''' </summary>
Public Class ComControlTests

    ''' <summary>用紙サイズの指定を開き、表示されたら prmAct を実行する。</summary>
    Private Class PrintSettei
        Inherits ComControl.ComPrintSettei
        ''' <summary>
        ''' Act runs from OnShown after the shown values are captured, so each test chooses whether
        ''' the dialog ends through OK or through the close button.
        ''' </summary>
        Public Act As Action(Of PrintSettei)
        ''' <summary>
        ''' These keep what the form showed on opening. The test reads them after ShowDialog returns
        ''' and before End Using disposes the form.
        ''' </summary>
        Public Paper As String, Scale As Decimal, ByScale As Boolean
        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            ' The values are read after MyBase.OnShown, so they are what the base form loaded for
            ' FormName, before Act changes anything.
            Paper = cmbPaperSize.Text : Scale = numScale.Value : ByScale = rdbBairitsu1.Checked
            Act(Me)
        End Sub
        ''' <summary>
        ''' Choose sets the paper and scale, then raises btnOK's Click through InvokeOnClick, the
        ''' way a user click would. The first test expects ShowDialog to return OK afterwards.
        ''' </summary>
        Public Sub Choose(paper As String, scale As Decimal)
            cmbPaperSize.Text = paper
            numScale.Value = scale
            InvokeOnClick(btnOK, EventArgs.Empty)
        End Sub
        Public Sub Cancel()
            InvokeOnClick(btnClose, EventArgs.Empty)
        End Sub
    End Class

    <Fact>
    Public Sub PrintSetteiKeepsPaperAndScalePerForm()
        Using db As New TestDb
            ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, Nothing, "T001")
            ' The dialogs run with G_DB disconnected. The test reconnects before building a new TC
            ' and again at the end.
            ComDB.DBGlobal.G_DB.DisConnect(True)

            Using f As New PrintSettei With {.FormName = "F_Test", .Act = Sub(x) x.Choose("B4", 80)}
                Assert.Equal(DialogResult.OK, f.ShowDialog())
                Assert.Equal({"A4", "100"}, {f.Paper, f.Scale.ToString()})
            End Using

            ComDB.DBGlobal.G_DB.Connect()
            ' G_TC is rebuilt after reconnecting, so the next dialogs start from a teacher object
            ' created after the first dialog's OK.
            ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, Nothing, "T001")
            ComDB.DBGlobal.G_DB.DisConnect(True)
            Using f As New PrintSettei With {.FormName = "F_Test", .Act = Sub(x) x.Cancel()}
                f.ShowDialog()
                Assert.Equal({"B4", "80"}, {f.Paper, f.Scale.ToString()})
                Assert.True(f.ByScale)
            End Using
            Using f As New PrintSettei With {.FormName = "F_Other", .Act = Sub(x) x.Cancel()}
                f.ShowDialog()
                Assert.Equal("A4", f.Paper)
            End Using
            ComDB.DBGlobal.G_DB.Connect()
        End Using
    End Sub

    ''' <summary>
    ''' With JidoSyuuan 1 the combo lists the class and then its pupils; with 0 it lists the class
    ''' only.
    ''' </summary>
    <Theory>
    <InlineData(1, New String() {"1年1組", "青木 太郎", "井上 花"})>
    <InlineData(0, New String() {"1年1組"})>
    Public Sub ClassComboListsClassesAndPupils(jidoSyuuan As Integer, expected As String())
        Using db As New TestDb
            db.Exec("INSERT INTO M_PERIOD (TeacherId, Nendo, JidoSyuuan) VALUES ('T001', 2026, ?)", jidoSyuuan)
            ' The pupils are inserted out of order. 青木 (J01, MeiboNo 1) is still expected before
            ' 井上 (J02, MeiboNo 2), so the list order does not follow insertion.
            db.Exec("INSERT INTO D_JIDO (ClassId, Nendo, JidoId, Name, MeiboNo) VALUES ('C0101', 2026, 'J02', '井上 花', 2), ('C0101', 2026, 'J01', '青木 太郎', 1)")
            Dim cmb As New ComControl.ComHimaSyuuanClassCombo
            cmb.Initialize(New ComTeacher.TC(ComDB.DBGlobal.G_DB, Nothing, "T001"), ComDB.DBGlobal.G_DB)

            Assert.Equal(expected, cmb.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
            Assert.Equal("C0101", cmb.SelectedClass)
            ' After Initialize the class is selected and no pupil is, so SelectedJido reads as "".
            Assert.Equal("", cmb.SelectedJido)
            If jidoSyuuan = 1 Then
                ' Setting SelectedJido also sets ComShare.GL.G_JidoId, which is why all three
                ' values are checked together.
                cmb.SelectedJido = "J02"
                Assert.Equal({"C0101", "J02", "J02"}, {cmb.SelectedClass, cmb.SelectedJido, ComShare.GL.G_JidoId})
            End If
        End Using
    End Sub

End Class
