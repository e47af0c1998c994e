' A dialog that rebuilds one week's plan data from a timetable the user picks. OnLoad fills
' cmbJikanwari with the class's L_ timetable names; when a global student id is set, it also adds
' the C_ names and marks entries as headers, stamping the L_ ones with that student's name.
' OnOkButton asks for confirmation unless P_AUTO is set. It then takes the selected timetable's
' slots and, keyed by the week's Monday and P_YJ, copies them into the plan slots, clears the
' existing plan, and pastes the timetable.
Public Partial Class F_ReadWeekPlan
    Inherits ComControl.ComHimaSubFormA

    Public Property P_TCN As ComTeacher.TCN
    Public Property P_CL As ComClass.CL
    Public Property P_JIDOID As String = String.Empty
    Public Property P_WEEK As ComTeacher.TC_PERIOD_WEEK
    Public Property P_YJ As Integer = 0
    Public Property P_AUTO As Boolean = False

    ''' <summary>
    ''' フォームロード時処理
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        Dim jd As String = String.Empty

        If ComShare.GL.clsGlobal.G_JidoId <> String.Empty Then
            ' The name is looked up once, before the loop, and then written to every L_ entry.
            Dim mj As ComClass.JD_BASE = P_CL.L_JD_BASE.FindData(ComShare.GL.clsGlobal.G_JidoId)
            jd = mj.Name
        End If

        Me.cmbJikanwari.Items.Clear()

        For Each jik As ComClass.JD_JIKANWARI_NAME In P_CL.L_JD_JIKANWARI_NAME

            Me.cmbJikanwari.Items.Add(jik)

            If ComShare.GL.clsGlobal.G_JidoId <> String.Empty Then
                jik.Header = True
                jik.JidoNm = jd
            Else
                jik.Header = False
            End If

        Next

        ' C_ entries are listed only when a student id is set, after all L_ entries.
        If ComShare.GL.clsGlobal.G_JidoId <> String.Empty Then

            For Each jik As ComClass.JD_JIKANWARI_NAME In P_CL.C_JD_JIKANWARI_NAME
                Me.cmbJikanwari.Items.Add(jik)
                jik.Header = True
            Next

        End If

        ' The first entry is selected only when at least one timetable was listed.
        If Me.cmbJikanwari.Items.Count > 0 Then Me.cmbJikanwari.SelectedIndex = 0

    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        ' Returning False stops before any plan data is touched.
        If P_AUTO = False Then
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.未保存エラー, P_WEEK.ToString & "の週案") = System.Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        Dim jk As ComClass.JD_JIKANWARI_NAME = Me.cmbJikanwari.SelectedValue
        ' WeekF is parsed as yyyyMMdd, passed to GetMonday, and the result is formatted back to
        ' yyyyMMdd; this string keys all three plan calls below.
        Dim wkDate As String = ComShare.clsUtil.GetMonday(ComShare.clsUtil.StringToDate(P_WEEK.WeekF, "yyyyMMdd")).ToString("yyyyMMdd")

        Dim JWK As List(Of ComClass.JD_JIKANWARI_KOMA)
        ' C_ slots are used only when a student id is set and the chosen entry has a ClassId;
        ' otherwise L_ slots are used.
        If ComShare.GL.clsGlobal.G_JidoId <> String.Empty AndAlso jk.ClassId <> String.Empty Then
            JWK = P_CL.C_JD_JIKANWARI_KOMA.FindList(jk.RenNo)
        Else
            JWK = P_CL.L_JD_JIKANWARI_KOMA.FindList(jk.RenNo)
        End If

        '週案コマ作成
        P_CL.L_JD_SYUUAN_KOMA.Copy(wkDate, P_YJ, JWK)

        '今の時間割クリア
        P_CL.L_JD_SYUUAN.Clear(wkDate, P_YJ)

        '時間割データを貼り付ける
        P_CL.L_JD_SYUUAN.PasteJikanwari(P_TCN, P_CL, jk, wkDate, P_YJ)

        Return True

    End Function

End Class
