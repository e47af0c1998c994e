Namespace Global.ComShare.MS

    ''' <summary>
    ''' 利用者へのメッセージ。{0} には ShowMessage の prmArg が入る。問い合わせ (_Q 等) は はい/いいえ で答える。
    ''' </summary>
    Public Class clsMsg

        ''' <summary>
        ''' Every ID must have an entry in _Text, because ShowMessage indexes the dictionary
        ''' directly and a missing key throws.
        ''' </summary>
        Public Enum メッセージID
            プリンター未設定
            出力
            P01
            Misc0901
            Nen0018
            MSG020
            DetailDel_Q
            存在しません
            必須入力エラー
            既に存在しています
            開始週以降の週を指定してください
            学期の期間が正しくありません
            科目の初期設定_Q
            対象がありません
            エラーメッセージ
            利用可能時間制_保存メッセージ
            未保存エラー
            _020クリア
            M231
            M232
            必須入力
            項目不当
            文字列同一
            出力範囲不正
            情報_クラス週案読込み
            情報_クラス週案読込みエラー
            未入力エラー
            必須項目エラー
            科目名重複
            入力文字エラー
            重複エラー
            データ削除不可
            利用されているためデータ削除不可
            メッセージ番号500
            _590
            エラー554
            メッセージ16
        End Enum

        ''' <summary>
        ''' {0} and {1} are filled by String.Format. M231 uses {1}, so it is meant for the
        ''' two-argument ShowMessage.
        ''' </summary>
        Private Shared ReadOnly _Text As New Dictionary(Of メッセージID, String) From {
            {メッセージID.プリンター未設定, "プリンターが設定されていません。プリンターを設定してから、もう一度実行してください。"},
            {メッセージID.出力, "出力しました。"},
            {メッセージID.P01, "Excel に出力しました。"},
            {メッセージID.Misc0901, "全校の標準時数を読み込みます。今の標準時数は置き換わります。よろしいですか。"},
            {メッセージID.Nen0018, "年間指導計画を読み込みます。今の時間割と標準時数は置き換わります。よろしいですか。"},
            {メッセージID.MSG020, "{0}をクリアします。よろしいですか。"},
            {メッセージID.DetailDel_Q, "{0}を削除します。よろしいですか。"},
            {メッセージID.存在しません, "{0}が重複しています。"},
            {メッセージID.必須入力エラー, "{0}を入力してください。"},
            {メッセージID.既に存在しています, "{0}は既に存在しています。"},
            {メッセージID.開始週以降の週を指定してください, "終了週には開始週以降の週を指定してください。"},
            {メッセージID.学期の期間が正しくありません, "学期の期間が正しくありません。各学期は初日を最終日より前にし、前の学期の後に続けてください。"},
            {メッセージID.科目の初期設定_Q, "科目が登録されていません。標準の教科を科目として登録します。よろしいですか。"},
            {メッセージID.対象がありません, "{0}がありません。"},
            {メッセージID.エラーメッセージ, "{0}が重複しています。"},
            {メッセージID.未保存エラー, "{0}を時間割で置き換えます。よろしいですか。"},
            {メッセージID._020クリア, "{0}をクリアします。よろしいですか。"},
            {メッセージID.利用可能時間制_保存メッセージ, "読み込む科目のカテゴリーが設定されていません。保存してよろしいですか。"},
            {メッセージID.M231, "{0}科目の登録数が20を上回っている為、{1}できません。"},
            {メッセージID.M232, "出力する週の範囲が正しくありません。"},
            {メッセージID.必須入力, "{0}の名前を入力してください。"},
            {メッセージID.項目不当, "{0}の名前が長すぎるか、使えない文字 (: \ / ? * [ ]) が入っています。"},
            {メッセージID.文字列同一, "【週案】と【時数】に同じ名前は付けられません。"},
            {メッセージID.出力範囲不正, "{0}が正しくありません。"},
            {メッセージID.未入力エラー, "{0}を入力してください。"},
            {メッセージID.必須項目エラー, "{0}を選択してください。"},
            {メッセージID.科目名重複, "科目名が重複しています。"},
            {メッセージID.入力文字エラー, "「-」は科目名に使えません。"},
            {メッセージID.重複エラー, "{0}が重複しています。"},
            {メッセージID.データ削除不可, "時間割で使われている科目は、教科を「その他」と入れ替えられません。"},
            {メッセージID.利用されているためデータ削除不可, "{0} で使われているため、集計行にできません。"},
            {メッセージID.メッセージ番号500, "一つの学年に登録できる科目は 40 までです。"},
            {メッセージID._590, "名前の無いカテゴリーに教科書の単元が結び付いています。結び付きを外してよろしいですか。"},
            {メッセージID.エラー554, "全校の週案の設定が完了していません。"},
            {メッセージID.メッセージ16, "Excel に出力しました。"},
            {メッセージID.情報_クラス週案読込み, "クラス全体の週案を、入力の無いコマに読み込みます。よろしいですか。"},
            {メッセージID.情報_クラス週案読込みエラー, "クラス全体の週案に入力がありません。"}}

        ''' <summary>問い合わせのメッセージ (はい/いいえ で答える)</summary>
        Private Shared ReadOnly _Question As メッセージID() = {メッセージID.Misc0901, メッセージID.Nen0018, メッセージID.MSG020, メッセージID.DetailDel_Q, メッセージID.科目の初期設定_Q, メッセージID.利用可能時間制_保存メッセージ, メッセージID._590, メッセージID.情報_クラス週案読込み, メッセージID.未保存エラー, メッセージID._020クリア}

        ''' <summary>
        ''' An ID listed in _Question gets Yes/No buttons with the question icon, and callers check
        ''' for DialogResult.Yes. Every other ID gets OK with the exclamation icon. The default
        ''' prmArg "" leaves {0} blank.
        ''' </summary>
        Public Shared Function ShowMessage(ByVal prmOwner As IWin32Window, ByVal prmID As メッセージID, Optional ByVal prmArg As String = "") As DialogResult
            If _Question.Contains(prmID) Then
                Return ShowMessageEx(prmOwner, prmID, MessageBoxButtons.YesNo, MessageBoxIcon.Question, prmArg)
            End If
            Return ShowMessageEx(prmOwner, prmID, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, prmArg)
        End Function

        ''' <summary>{0} と {1} の二つを入れるメッセージ</summary>
        Public Shared Function ShowMessage(ByVal prmOwner As IWin32Window, ByVal prmID As メッセージID, ByVal prmArg As String, ByVal prmArg2 As String) As DialogResult
            ' This overload always shows OK with the exclamation icon, even for an ID listed in
            ' _Question.
            Return MessageBox.Show(prmOwner, String.Format(_Text(prmID), prmArg, prmArg2), "週案", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Function

        Public Shared Function ShowMessageEx(ByVal prmOwner As IWin32Window, ByVal prmID As メッセージID, ByVal prmButtons As MessageBoxButtons,
                                             ByVal prmIcon As MessageBoxIcon, Optional ByVal prmArg As String = "") As DialogResult
            ' Every dialog uses the same caption, "週案".
            Return MessageBox.Show(prmOwner, String.Format(_Text(prmID), prmArg), "週案", prmButtons, prmIcon)
        End Function

    End Class

End Namespace
