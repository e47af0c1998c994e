' Shows a local FAQ file in WebBrowser1 when the form loads, and its buttons open the movie, guide
' and inquiry URLs held in clsGlobal through Process.Start. The inquiry URL is opened only after
' the F_ToiawaseSub dialog returns OK.
Imports System.Drawing

Public Class F_Help

#Region "Form Property"
#Region "実体"
#End Region
#Region "定数定義"
#End Region
#Region "メンバー変数"
#End Region
#Region "プロパティ"
#End Region
#End Region

#Region "オーバーライドイベント"
#Region "負荷時の処理"
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        ' The browser is pointed at the FAQ only when the file exists, otherwise cleared;
        ' exceptions from building the Uri are caught, so a malformed path does not stop the form
        ' from loading.
        If System.IO.File.Exists(ComShare.GL.Path.P_FAQ) Then
            Try
                Me.WebBrowser1.Url = New Uri(ComShare.GL.Path.P_FAQ)
            Catch ex As Exception

            End Try
        Else
            Me.WebBrowser1.Url = Nothing
        End If

    End Sub

#End Region

#End Region

#Region "自社イベント"
    ''' <summary>
    ''' サポート動画を見る ボタンクリック時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnSupport_Click(sender As System.Object, e As System.EventArgs) Handles btnSupport.Click
        System.Diagnostics.Process.Start(ComShare.GL.clsGlobal.G_MovieUrl)
    End Sub

    ''' <summary>
    ''' 動画のリンク
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnWeb_Click() Handles btnWeb.Click
        ' Takes no parameters, which VB allows for a Handles clause when the event arguments are
        ' not used.
        System.Diagnostics.Process.Start(ComShare.GL.clsGlobal.G_MovieUrl)
    End Sub

    ''' <summary>
    ''' 手順書を見る
    ''' </summary>
    Private Sub btnGuide_Click(sender As System.Object, e As System.EventArgs) Handles btnGuide.Click
        System.Diagnostics.Process.Start(ComShare.GL.clsGlobal.G_GuideUrl)
    End Sub

    ''' <summary>
    ''' お問合わせ ボタンクリック時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnToiawase_Click(sender As System.Object, e As System.EventArgs) Handles btnToiawase.Click
        ' Using disposes the dialog afterwards, because a form shown with ShowDialog is not
        ' disposed when it closes.
        Using w_F_ToiawaseSub As F_ToiawaseSub = New F_ToiawaseSub

            ' Any other result, such as Cancel, opens nothing.
            If w_F_ToiawaseSub.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Try
                    System.Diagnostics.Process.Start(ComShare.GL.clsGlobal.G_ToiawaseUrl)
                Catch ex As System.Exception
                End Try
            End If

        End Using
    End Sub

#End Region

#Region "メソッド"

#End Region

End Class
