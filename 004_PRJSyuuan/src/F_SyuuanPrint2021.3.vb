Option Explicit On
Option Strict On
Imports ComClass.JD_SYUUAN_PRINT.Enum列種別
Imports ComClass.JD_SYUUAN_PRINT.Enum行種別
Imports ComClass.JD_SYUUAN_PRINT
Imports ComClass.JD_SYUUAN_PRINT.Enum折り返し印字
Imports ComClass.JD_SYUUAN_PRINT.Enum記入方法
Imports ComClass.JD_SYUUAN_PRINT.Enum罫線
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal

Partial Public Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Replaces the 〇〇 placeholder in captions with 印刷 or 出力, depending on P_PRINT. After one pass
    ''' no placeholder is left, so a second call changes nothing. Panel captions are not replaced;
    ''' only their children are.
    ''' </summary>
    Private Sub ChangeText(l As Control.ControlCollection)
        Dim moji As String = String.Empty
        If Me.P_PRINT Then
            moji = "印刷"
        Else
            moji = "出力"
        End If
        For Each ctrl As Control In l
            If TypeOf ctrl Is SyuuanCheckBox OrElse
               TypeOf ctrl Is Label OrElse
               TypeOf ctrl Is SyuuanRadioButton Then
                ctrl.Text = ctrl.Text.Replace("〇〇", moji)
            ElseIf TypeOf ctrl Is GroupBox OrElse
                   TypeOf ctrl Is TabPage Then
                ctrl.Text = ctrl.Text.Replace("〇〇", moji)
                Me.ChangeText(ctrl.Controls)
            ElseIf TypeOf ctrl Is TabControl Then
                With CType(ctrl, TabControl)
                    ' Tab pages are reached through TabPages so that their captions and child
                    ' controls are both handled.
                    For Each tab As TabPage In .TabPages
                        tab.Text = tab.Text.Replace("〇〇", moji)
                        Me.ChangeText(tab.Controls)
                    Next
                End With
            ElseIf TypeOf ctrl Is Panel Then
                Me.ChangeText(ctrl.Controls)
                Continue For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a text dump of the control tree, one line per control, recursing into containers.
    ''' </summary>
    Private Function ShowControl(l As Control.ControlCollection) As String
        Dim buf As String = ""
        For Each ctrl As Control In l
            If TypeOf ctrl Is SyuuanRadioButton Then
                With CType(ctrl, SyuuanRadioButton)
                    buf &= "SyuuanRadioButton:"
                    buf &= .Text & " "
                    buf &= .Name & " Checked="
                    buf &= .Checked & " "
                End With
            ElseIf TypeOf ctrl Is SyuuanCheckBox Then
                With CType(ctrl, SyuuanCheckBox)
                    buf &= "SyuuanCheckBox:"
                    buf &= .Text & " "
                    buf &= .Name & " Checked="
                    buf &= .Checked & " "
                End With
            ElseIf TypeOf ctrl Is SyuuanEdit Then
                With CType(ctrl, SyuuanEdit)
                    buf &= "SyuuanEdit:"
                    buf &= .Text & " "
                    buf &= .Name & " Checked="
                End With
            ElseIf TypeOf ctrl Is FontSizeComboBox Then
                With CType(ctrl, FontSizeComboBox)
                    buf &= "FontSizeComboBox:"
                    buf &= .Text & " "
                    buf &= .Name & " SelectedIndex="
                    buf &= .SelectedIndex & " "
                End With
            ElseIf TypeOf ctrl Is SyuuanComboBox Then
                With CType(ctrl, SyuuanComboBox)
                    buf &= "SyuuanComboBox:"
                    buf &= .Text & " "
                    buf &= .Name & " SelectedIndex="
                    buf &= .SelectedIndex & " "
                End With
            ElseIf TypeOf ctrl Is Panel OrElse
                   TypeOf ctrl Is GroupBox OrElse
                   TypeOf ctrl Is TabPage Then
                buf &= "Panel/GroupBox/TabPage:"
                buf &= ctrl.Text & " "
                buf &= ctrl.Name
                buf &= vbCrLf
                buf &= ShowControl(ctrl.Controls)
            ElseIf TypeOf ctrl Is TabControl Then
                With CType(ctrl, TabControl)
                    For Each tab As TabPage In .TabPages
                        buf &= "TabPage:"
                        buf &= tab.Text & " "
                        buf &= tab.Name
                        buf &= vbCrLf
                        buf &= ShowControl(tab.Controls)
                    Next
                End With
            Else
                ' Control types not listed above are only recorded by type and name.
                buf &= "**Unload TYPE:" & ctrl.GetType().ToString & " "
                buf &= "Name=" & ctrl.Name & " "
            End If
            buf &= vbCrLf
        Next
        Return buf
    End Function
    ''' <summary>
    ''' 全編集中の設定値保存ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnZenkolSet_Click(sender As System.Object, e As System.EventArgs) _
    Handles btnGetPrintSetting1.Click, btnGetPrintSetting2.Click, btnGetPrintSetting3.Click
        Dim objTcHensei As ComTeacher.TC_PRINT_DEFAULT _
        = G_TC.L_TC_PRINT_DEFAULT.週案時数表()
        Dim sb As New ComLib.StringBuilderEx
        Dim cTcnSrc As ComTeacher.LIST_TC_INFO
        Dim cTcId As String = String.Empty
        ' The connection is opened only to build the teacher list and is closed before the dialog
        ' is shown.
        G_DB.Connect()
        cTcnSrc = New ComTeacher.LIST_TC_INFO(G_DB)
        G_DB.DisConnect(True)
        Using sensei As New F_SyuuanSettingSelectSensei(cTcnSrc)
            If sensei.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Apostrophes are doubled because the teacher ID is pasted into SQL string
                ' literals below.
                cTcId = Replace(sensei.P_LOGIN.TeacherId, "'", "''")
            Else
                ' Cancelling exits before anything is saved, so the current settings stay
                ' untouched.
                Exit Sub
            End If
        End Using
        '編集された値をPRINT_DEFAULTに再設定する
        Me.SavePrintDefault(Me.Controls)
        '科目分離している項目を保存する
        SaveKamoku()
        'その値をDBに保存する
        'それぞれのクラス単位で初期値をセットしても、全体を一度にセットしても処理は同じだが・・・
        G_DB.Connect()
        ' On any failure the four print sections and the hours table are rolled back together, and
        ' the exception is rethrown.
        Try
            G_DB.BeginTransaction()
            PRINT_DEFAULT.週案印刷.updateM_PRINT_DEFAULT(G_DB)
            PRINT_DEFAULT.週案組名.updateM_PRINT_DEFAULT(G_DB)
            PRINT_DEFAULT.学級通信.updateM_PRINT_DEFAULT(G_DB)
            PRINT_DEFAULT.月別単元配当表.updateM_PRINT_DEFAULT(G_DB)
            objTcHensei.updateM_PRINT_DEFAULT(G_DB)
            G_DB.Commit()
            ' The cache is reloaded only after a successful commit.
            G_TC.L_TC_PRINT_DEFAULT.Reload(G_DB)
        Catch ex As Exception
            G_DB.RollBack()
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
        '全編集中の値もつコピー元を更新する
        With sb
            .AppendLine("UPDATE M_PRINT_DEFAULT")
            .AppendLine("SET")
            ' Each column takes the selected teacher's value for the same Nendo and Title. If that
            ' teacher has no such row, the scalar subqueries return NULL and the columns are set
            ' to NULL.
            .AppendLine("    S01 = (SELECT S01 FROM M_PRINT_DEFAULT WHERE TeacherId = '" & cTcId & "' AND Nendo = '" & G_Nendo & "' AND Title = 'F_SyuuanPrint'),")
            .AppendLine("    S02 = (SELECT S02 FROM M_PRINT_DEFAULT WHERE TeacherId = '" & cTcId & "' AND Nendo = '" & G_Nendo & "' AND Title = 'F_SyuuanPrint'),")
            .AppendLine("    S03 = (SELECT S03 FROM M_PRINT_DEFAULT WHERE TeacherId = '" & cTcId & "' AND Nendo = '" & G_Nendo & "' AND Title = 'F_SyuuanPrint'),")
            .AppendLine("    S04 = (SELECT S04 FROM M_PRINT_DEFAULT WHERE TeacherId = '" & cTcId & "' AND Nendo = '" & G_Nendo & "' AND Title = 'F_SyuuanPrint'),")
            .AppendLine("    S07 = (SELECT S07 FROM M_PRINT_DEFAULT WHERE TeacherId = '" & cTcId & "' AND Nendo = '" & G_Nendo & "' AND Title = 'F_SyuuanPrint'),")
            Dim colmName As String
            ' With "D2" the loop covers S08 through S50 (8 becomes "S08"). S05 and S06 are not in
            ' this list and keep the current teacher's values.
            For colmIndex As Integer = 8 To 50
                colmName = "S" & colmIndex.ToString("D2")
                ' Every assignment but the last ends with a comma, since a comma before WHERE
                ' would be invalid SQL.
                If colmIndex < 50 Then
                    .AppendLine("    " & colmName & " = " & _
                                "(SELECT " & colmName & " FROM M_PRINT_DEFAULT" & _
                                             " WHERE TeacherId = '" & cTcId & "'" & _
                                               " AND Nendo = '" & G_Nendo & "'" & _
                                               " AND Title = 'F_SyuuanPrint'),")
                Else
                    .AppendLine("    " & colmName & " = " & _
                                "(SELECT " & colmName & " FROM M_PRINT_DEFAULT" & _
                                             " WHERE TeacherId = '" & cTcId & "'" & _
                                               " AND Nendo = '" & G_Nendo & "'" & _
                                               " AND Title = 'F_SyuuanPrint')")
                End If
            Next
            ' Only the current teacher's row for this year and screen is overwritten. This runs
            ' after the commit above, so the copied columns replace the values just saved.
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = '" & Replace(G_TeacherId, "'", "''") & "'")
            .AppendLine("    AND Nendo = '" & G_Nendo & "'")
            .AppendLine("    AND Title = 'F_SyuuanPrint'")
        End With
        Try
            G_DB.Connect()
            G_DB.Execute(sb.ToString, False)
        Catch ex As Exception
            Throw
        Finally
            G_DB.DisConnect(True)
        End Try
        '再読込
        G_DB.Connect()
        ' The cache is reloaded again so that Form_ReLoadProc reads the copied values, not the
        ' ones saved before the copy.
        G_TC.L_TC_PRINT_DEFAULT.Reload(G_DB)
        G_DB.DisConnect(True)
        Form_ReLoadProc()
        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID._109)

    End Sub

    Private Sub Form_ReLoadProc()
        ' PRINT_DEFAULT must be refreshed before LoadPrintDefault reads from it.
        PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.週案印刷情報(G_TC)

        ' The teacher name and class are kept because LoadPrintDefault would overwrite them with
        ' stored values.
        Dim csName = txtTeacher1.Text
        Dim csKumi = txtKumi1.Text

        Me.LoadPrintDefault(Me.Controls)

        txtTeacher1.Text = csName
        txtKumi1.Text = csKumi

        ' Called with Nothing for sender and e, so this handler must not rely on them.
        rdbOkinawa1_CheckedChanged(Nothing, Nothing)
        cmbGaki.Initialize(P_TCN, True)
        '先生区分は全体の１，全体の２の旧バージョン
        If G_TC.D_TC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.一学年担当) Then
            txtKumi1.Enabled = False
            txtKumi2.Enabled = False
            txtKumi3.Enabled = False
            '画面項目として残しておいても意味がない時の処理
            Me.txtKumi1.Text = String.Empty
            Me.txtKumi2.Text = String.Empty
            Me.txtKumi3.Text = String.Empty
        End If
        '■C5での２重ロード用
        ReportUtility.G_Report = New ReportUtility()
        Dim gyoujiyotei_dic As New Dictionary(Of String, List(Of Control))
        SetValueRenkei(Me.Controls, gyoujiyotei_dic)
        'Key= 連動先の機能ID
        'value= 線形リスト
        Dim properties() As String = {"値連携１", "値連携２"}
        '値連携のキーワードは固定

        For Each akey In gyoujiyotei_dic.Keys
            Dim l As List(Of Control) = gyoujiyotei_dic.Item(akey)
            '一度に実行する行ごとに連動を行う
            For i As Integer = 0 To l.Count - 1
                Dim ctrl = l.Item(i)
                Dim ties_index As Integer = 0
                For ties As Integer = 0 To l.Count - 1
                    If i = ties Then Continue For
                    Dim tiesCtrl As Control = l.Item(ties)

                    Dim objt As System.Reflection.PropertyInfo = ctrl.GetType.GetProperty(properties(ties_index))
                    ' A control without the property is skipped, and ties_index does not advance.
                    If objt Is Nothing Then Continue For
                    '連動開始
                    objt.SetValue(ctrl, tiesCtrl)
                    ties_index = ties_index + 1
                Next

            Next
        Next


    End Sub

    Private Sub rdbTuGyojo1_CheckedChanged(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub cmbTuWeek_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub rdbTusin_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbTusin4.CheckedChanged
    End Sub

    Private Sub rdbWeek_xxx(sender As System.Object, e As System.EventArgs) _
    Handles rdbTangen1.CheckedChanged, rdbTangen2.CheckedChanged, rdbHansei.CheckedChanged
    End Sub

    Private Sub btnAllSet_Click(sender As System.Object, e As System.EventArgs) Handles btnAllSet.Click
    End Sub

    Private Sub btnAllUnset_Click(sender As System.Object, e As System.EventArgs) Handles btnAllUnset.Click

    End Sub

    Private Sub cmbOption2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbOption2.SelectedIndexChanged
    End Sub

    Private Sub cmbOption1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbOption1.SelectedIndexChanged
    End Sub

    Private Sub cmbPaper1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub cmbLayout1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub rdbOkinawa1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbOkinawa1.CheckedChanged
    End Sub

    Private Sub rdbOkinawa2_CheckedChanged(sender As System.Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Pairs a subject with the row type used for it.
    ''' </summary>
    Public Class ExcelKamokuItem
        Public Property KMK As ComClass.JD_MSUBJECT
        Public Property [Type] As ComClass.JD_SYUUAN_PRINT.Enum行種別

        Public Sub New(prmKMK As ComClass.JD_MSUBJECT, prmType As ComClass.JD_SYUUAN_PRINT.Enum行種別)
            KMK = prmKMK
            [Type] = prmType
        End Sub
    End Class

    Public Class PaperSizeItem
        Public Property Text As String
        Public Property Size As mdlSyuuanPrint.PaperSize

        Public Sub New(prmText As String, prmSize As mdlSyuuanPrint.PaperSize)
            Text = prmText
            Size = prmSize
        End Sub

        ''' <summary>
        ''' ToString returns Text so that a list control shows the caption and not the type name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Class
