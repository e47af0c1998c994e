Namespace Global.ComShare

    Public Module clsUtil

        ''' <summary>prmDigits 桁未満を切り捨てる。</summary>
        Public Function ToRoundDown(ByVal prmValue As Decimal, ByVal prmDigits As Integer) As Decimal
            Dim scale As Decimal = CDec(10 ^ prmDigits)
            Return Math.Truncate(prmValue * scale) / scale
        End Function

        ''' <summary>
        ''' 時数の集計に使う科目番号。基本科目 (prmBaseFlg = 1) は学校共通の教科コード、それ以外は科目連番。
        ''' </summary>
        Public Function 科目連番変換(ByVal prmSubjectCd As Integer, ByVal prmSubjectSeqNo As Integer, ByVal prmBaseFlg As Integer) As Integer
            If prmBaseFlg = 1 Then Return prmSubjectCd
            Return prmSubjectSeqNo
        End Function

        Public Function StringToDate(ByVal prmValue As String, ByVal prmFormat As String) As Date
            Return Date.ParseExact(prmValue, prmFormat, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>prmArray の中の prmValue の位置 (無ければ -1)。</summary>
        Public Function IndexOf(ByVal prmValue As Integer, ByVal prmArray() As Integer) As Integer
            Return Array.IndexOf(prmArray, prmValue)
        End Function

    End Module

End Namespace
