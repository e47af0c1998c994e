Imports System.ComponentModel

'*****************************************************************************
'*  機能：Excel出力の共通クラス（XlsCreator）
'*  備考：フォームのデザイナからは New(IContainer) で作成する。
'*****************************************************************************
Public Class ComExcel
    Inherits AdvanceSoftware.ExcelCreator.Xls.XlsCreator

    ''' <summary>
    ''' Plain constructor for use from code.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Designer constructor: passes the form's container to XlsCreator so the component is
    ''' registered with that container.
    ''' </summary>
    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

End Class
