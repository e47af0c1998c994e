' Shows a settings dialog for printing or Excel output, and the caller reads the chosen options
' back through the read-only properties. Before the form loads, P_PRINT sets the captions and
' P_ZENKO plus 起動モード set which groups are shown. The same conditions control the relayout in
' OnShown. In full-item standard-hours mode, the dialog restores the rdbAll choice from the stored
' "S01" value and writes it back to the database on OK.
Imports ComClass.TCConst
Imports ComClass
Imports ComDB
Imports ComTeacher
Public Class F_WeekPlanWhere
    Inherits ComControl.ComHimaSubFormA

    Public Enum Enum起動モード
        時間割
        標準時数
    End Enum
#Region "プロパティ"
    Public Property 起動モード() As Enum起動モード = Enum起動モード.時間割
    ''' <summary>
    ''' Set these before showing the form, because the Load handler reads them.
    ''' </summary>
    Public Property P_PRINT As Boolean = True       ''' <summary>印刷・出力 True:印刷 False:Excel出力</summary>
    Public Property P_ZENKO As Boolean = True       ''' <summary>全項目 True:あり False:なし</summary>
    Public ReadOnly Property P_朝学習() As Boolean
        Get
            Return chkAsa.Checked
        End Get

    End Property
    Public ReadOnly Property P_帯時間() As Boolean
        Get
            Return chkObi.Checked
        End Get
    End Property
    Public ReadOnly Property P_ALLJIKANWARI() As Boolean
        Get
            ' True when either the second or the third timetable radio button is checked.
            Return rdbJikanwari2.Checked Or rdbJikanwari3.Checked
        End Get
    End Property
    Public ReadOnly Property P_ALLGAKUNEN() As Boolean
        Get
            ' The meaning depends on the mode: the third timetable radio button in timetable mode,
            ' rdbAll2 otherwise.
            If 起動モード = Enum起動モード.時間割 Then
                Return rdbJikanwari3.Checked
            Else
                Return rdbAll2.Checked
            End If
        End Get
    End Property
#End Region
    Private Sub F_Where_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '印刷か出力か
        If P_PRINT = True Then
            Me.IconImage = "アイコン_印刷"
            Me.Text = "印刷の設定"
            Me.TitleString = "印刷の設定"
            Me.grpTaisho.Text = "印刷対象"
            Me.grpJisuu.Text = "印刷対象"
        Else
            Me.IconImage = "アイコン_Excel出力"
            Me.Text = "出力の設定"
            Me.TitleString = "出力の設定"
            Me.grpTaisho.Text = "出力対象"
            Me.grpJisuu.Text = "出力対象"
        End If
        ' Full items in timetable mode keep the designer's visibility, full items in
        ' standard-hours mode show only grpJisuu, and partial mode shows only grpVisible.
        If P_ZENKO Then
            '全項目
            If 起動モード = Enum起動モード.標準時数 Then
                grpVisible.Visible = False
                grpTaisho.Visible = False
                grpJisuu.Visible = True
                Dim tcifoS As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案印刷情報その他
                ' A stored 0 selects rdbAll1 and a 1 selects rdbAll2, and any other value leaves
                ' the designer default.
                Select Case tcifoS.GetIntValue("S01", 0)
                    Case 0
                        rdbAll1.Checked = True
                    Case 1
                        rdbAll2.Checked = True
                End Select
            End If
        Else
            '部分時数反映分
            grpVisible.Visible = True
            grpTaisho.Visible = False
            grpJisuu.Visible = False
        End If
    End Sub
    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        If P_ZENKO Then
            If 起動モード = Enum起動モード.標準時数 Then
                ' Relayout runs only for the two cases where Load changed group visibility.
                Me.ArrangeControl(Nothing, 20, grpJisuu, 10, pnlBottom, 0)
            End If
        Else
            Me.ArrangeControl(Nothing, 20, grpVisible, 10, pnlBottom, 0)
        End If
    End Sub
    Protected Overrides Function OnOkButton() As Boolean
        If P_ZENKO Then
            If 起動モード = Enum起動モード.標準時数 Then
                Dim tcifoS As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.週案印刷情報その他
                ' Mirrors the mapping in Load, so reopening restores this choice.
                If rdbAll1.Checked = True Then
                    tcifoS.SetIntValue("S01", 0)
                Else
                    tcifoS.SetIntValue("S01", 1)
                End If
                ' 次に開いたときのために保存する
                DBGlobal.G_DB.Connect()
                tcifoS.updateM_PRINT_DEFAULT(DBGlobal.G_DB)
                DBGlobal.G_DB.DisConnect(True)
            End If
        End If
        ' Returns True on every path.
        Return True
    End Function
End Class
