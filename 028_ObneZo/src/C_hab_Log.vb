Option Strict Off
Option Explicit On

Imports DorlaVex

Public Class C_hab_Log

    Public Enum LogTabelle As Integer
        HAB_KOPF
        HAB_LOS_KOPF
        POLTER
        HAB
    End Enum

    Public Enum LogAktion As Integer
        INSERT
        UPDATE
        DELETE
        FREIGABE
        FREIGABE_RESET
        GESPERRT
        GESPERRT_RESET
        ABGESCHLOSSEN
        ABGESCHLOSSEN_RESET
    End Enum

    Shared Sub LogKopf(pAktion As LogAktion, pID As Integer)
        Log(LogTabelle.HAB_KOPF, pAktion, pID)
    End Sub

    Shared Sub LogLos(pAktion As LogAktion, pID As Integer)
        Log(LogTabelle.HAB_LOS_KOPF, pAktion, pID)
    End Sub

    Shared Sub LogPolter(pAktion As LogAktion, pID As Integer)
        Log(LogTabelle.POLTER, pAktion, pID)
    End Sub

    Shared Sub LogHds(pAktion As LogAktion, pID As Integer)
        Log(LogTabelle.HAB, pAktion, pID)
    End Sub

    ''' <summary>
    ''' Writes one change-log row through the stored procedure. The enum member names are stored as
    ''' text, so renaming a member changes what gets logged. The source is always "OBNEZO", and the
    ''' user comes from the shared session data.
    ''' </summary>
    Shared Sub Log(pTabelle As LogTabelle, pAktion As LogAktion, pID As Integer)

        C_Data.ExecuteSQL("wfp_HAB_SYNC_CHANGELOG_INS",
                                C_Data.ParBindNVarCh("TABELLE", 100, pTabelle.ToString),
                                C_Data.ParBindNVarCh("AKTION", 50, pAktion.ToString),
                                C_Data.ParBindNVarCh("QUELLE", 25, "OBNEZO"),
                                C_Data.ParBindInt32("ID", pID),
                                C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User))

    End Sub

End Class
