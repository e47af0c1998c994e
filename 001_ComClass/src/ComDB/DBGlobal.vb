Namespace Global.ComDB

    ''' <summary>
    ''' 起動時に用意するデータベース接続と、読み込んだ共通・先生情報。
    ''' </summary>
    Public Module DBGlobal
        ''' <summary>
        ''' Shared by CL.LoadData and updateM_CLASS; connect it first.
        ''' </summary>
        Public G_DB As ComLib.DB.clsDB
        Public G_SY As ComSys.SY
        Public G_TC As ComTeacher.TC
    End Module

End Namespace
