''' <summary>
''' 一覧から選ぶコンボ。DisplayItems はドロップダウンに並べる行数。
''' </summary>
Public Class ComHimaCombobox
    Inherits ComboBox

    Public Sub New()
        ' DropDownList limits the user to picking from the list; typing free text is not possible.
        Me.DropDownStyle = ComboBoxStyle.DropDownList
        ' 画面設計で BackColor に Transparent を設定するものがある
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property BorderWidth As Integer = 1
    Public Property BorderColor As Color = Color.Gray
    Public Property Radius As Integer = 0

    Public Property DisplayItems As Integer
        Get
            ' DisplayItems is simply MaxDropDownItems under another name.
            Return Me.MaxDropDownItems
        End Get
        Set(value As Integer)
            Me.MaxDropDownItems = value
        End Set
    End Property

End Class

''' <summary>
''' 学年のコンボ。AddNen で学年を足し、SelectedValue は選択中の学年。
''' </summary>
Public Class ComHimaNenCombo
    Inherits ComHimaCombobox

    ''' <summary>
    ''' Each item holds one school year, and the combo shows its ToString, so Nen 3 appears as 3年.
    ''' </summary>
    Private Class NenItem
        Public Nen As Integer
        Public Overrides Function ToString() As String
            Return Nen.ToString() & "年"
        End Function
    End Class

    Public Sub AddNen(ByVal prmNen As Integer)
        Me.Items.Add(New NenItem With {.Nen = prmNen})
    End Sub

    ''' <summary>選択中の学年 (未選択は Nothing)。設定するとその学年を選ぶ。</summary>
    Public Shadows Property SelectedValue As Object
        Get
            Dim itm As NenItem = TryCast(Me.SelectedItem, NenItem)
            ' Returns the year boxed as Object, or Nothing when nothing is selected or the
            ' selected item is not a NenItem.
            Return If(itm Is Nothing, Nothing, CObj(itm.Nen))
        End Get
        Set(value As Object)
            ' Linear search for the first item with the same year; if none matches, the current
            ' selection is kept. Every item must be a NenItem, and CInt turns Nothing into 0.
            ' Example: with years 1, 2 and 3 added, setting 2 selects index 1.
            For i As Integer = 0 To Me.Items.Count - 1
                If CType(Me.Items(i), NenItem).Nen = CInt(value) Then
                    Me.SelectedIndex = i
                    Exit For
                End If
            Next
        End Set
    End Property

End Class

''' <summary>
''' 児童のコンボ (項目は ComClass.JD_BASE)。
''' </summary>
Public Class ComHimaJidoCombo
    Inherits ComHimaCombobox

    ''' <summary>先頭に学級全体 (JidoId が空) を、続けて学級の児童を並べる。</summary>
    Public Sub SetJido(ByVal prmList As ComClass.LIST_JD_BASE)
        ' Clearing first means repeated calls replace the list instead of appending to it.
        Me.Items.Clear()
        ' This first item has only Name set and stands for the whole class. The SelectedIndex = 0
        ' below makes it the default choice.
        Me.Items.Add(New ComClass.JD_BASE With {.Name = "クラス全体"})
        For Each j As ComClass.JD_BASE In prmList.LIST
            Me.Items.Add(j)
        Next
        Me.SelectedIndex = 0
    End Sub
End Class

''' <summary>
''' 学期のコンボ。SelectedValue は選択中の学期の番号。
''' </summary>
Public Class ComHimaGakiCombo
    Inherits ComHimaCombobox

    ''' <summary>prmPeriod の学期制の学期を、固定マスタの名前で並べる (prmTC と真偽の引数は使わない)。</summary>
    Public Sub Initialize(ByVal prmTC As ComTeacher.TC, ByVal prm1 As Boolean, ByVal prm2 As Boolean, ByVal prm3 As Boolean, ByVal prm4 As Boolean,
                          ByVal prmPeriod As ComTeacher.LIST_TC_PERIOD)
        ' The members are set before DataSource, so the bound list shows NmGaki and yields Gaki as
        ' SelectedValue from the start.
        Me.DisplayMember = "NmGaki"
        Me.ValueMember = "Gaki"
        ' Only rows whose Gakisei equals that of the first period are listed, so prmPeriod.LIST
        ' must hold at least one entry.
        Me.DataSource = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindAll(Function(g) g.Gakisei = prmPeriod.LIST(0).Gakisei)
    End Sub
End Class

''' <summary>
''' 学級のコンボ。項目は ComTeacher.TC_CLASS、SelectedValue は選択中の ClassId。
''' </summary>
Public Class ComHimaClassCombo
    Inherits ComHimaCombobox

    ''' <summary>prmKind が 全て なら今年度の学校の全学級 (prmDB から)、それ以外は先生 prmTC の学級を並べる。</summary>
    Public Sub Initialize(ByVal prmTC As ComTeacher.TC, ByVal prmFirstBlank As Boolean, ByVal prmSubject As ComHimaCombobox,
                          ByVal prmKind As ComHimaFormB.学級種類, ByVal prmDB As ComLib.DB.clsDB)
        ' ValueMember is set before binding, so SelectedValue yields ClassId as soon as the list
        ' is attached.
        Me.ValueMember = "ClassId"
        Me.FormattingEnabled = True
        ' With 全て, a new class list is loaded from prmDB with the key ZENKO; any other kind binds
        ' the teacher's own class list.
        Me.DataSource = If(prmKind = ComHimaFormB.学級種類.全て, New ComTeacher.LIST_TC_CLASS(prmDB, "ZENKO"), prmTC.L_TC_CLASS).LIST
    End Sub

    ' 学級は 1年1組 と出す
    Protected Overrides Sub OnFormat(e As ListControlConvertEventArgs)
        ' The display text comes from the item's own ToString rather than from a DisplayMember.
        e.Value = e.ListItem.ToString()
        MyBase.OnFormat(e)
    End Sub
End Class
