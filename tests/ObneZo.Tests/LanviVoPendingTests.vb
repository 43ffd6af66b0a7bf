Imports DorlaVex
Imports LanviVo
Imports Xunit

''' <summary>
''' LanviVo's licence counts, options and record locks.
''' </summary>
Partial Public Class LanviVoTests

    <Fact>
    Public Sub LizenzFill_WithoutLicenceRows_GivesNoSeats_AndABadKeyGivesNone()
        C_SharedData.LizenzFill()
        Assert.Equal(0, C_SharedData.Lizenz("BASIS"))
        Assert.Equal(0, C_SharedData.LizenzId("BASIS"))

        C_Data.ExecuteSQL("INSERT INTO LIZENZ_MODULE (MODULE, MODULE_KEY, ANZAHL) VALUES ('BASIS', 'not-a-key', 5)")
        C_SharedData.LizenzFill()
        Assert.Equal(0, C_SharedData.Lizenz("BASIS"))
        Assert.Equal(1, C_SharedData.LizenzId("BASIS"))
        Assert.True(IsDBNull(C_Data.Table("SELECT MODULE_KEY FROM LIZENZ_MODULE").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Optionen_WrittenValuesReadBack_AndAMissingOneIsEmpty()
        C_Optionen.SetText("DEMO_CLIENT", "NRW")
        C_Optionen.SetNumber("CHECK_SETTINGS_ON_START", 7)
        Assert.Equal("NRW", C_Optionen.GetText("DEMO_CLIENT"))
        Assert.Equal(7, C_Optionen.GetNumber("CHECK_SETTINGS_ON_START"))
        Assert.Equal("", C_Optionen.GetText("NO_SUCH_OPTION"))
    End Sub

    <Fact>
    Public Sub Lock_OwnLockOpensAgain_AndLockOffReleasesIt()
        Dim count As Func(Of Integer) = Function() CInt(C_Data.Table("SELECT COUNT(*) FROM LOCK_USERS WHERE ID_USERS = 1 AND ID_ADR = 42").Rows(0)(0))
        Assert.True(C_Lock.LockOn("ID_ADR", 42, False))
        Assert.Equal(1, count())
        ' The same user opens the record again without a second lock row.
        Assert.True(C_Lock.LockOn("ID_ADR", 42, False))
        Assert.Equal(1, count())
        C_Lock.LockOff("ID_ADR", 42)
        Assert.Equal(0, count())
    End Sub

    <Fact>
    Public Sub Lock_HeldByAUserWithoutSession_IsReleasedAndTaken()
        C_Data.ExecuteSQL("INSERT INTO USERS (KURZ) VALUES ('OTHER')")
        C_Data.ExecuteSQL("INSERT INTO LOCK_USERS (ID_USERS, ID_ADR) VALUES (2, 42)")
        ' sp_who2 lists no session of user 2: its lock is stale, goes, and user 1 locks the record.
        Assert.True(C_Lock.LockOn("ID_ADR", 42, False))
        Dim holders As DataTable = C_Data.Table("SELECT ID_USERS FROM LOCK_USERS WHERE ID_ADR = 42")
        Assert.Equal(1, holders.Rows.Count)
        Assert.Equal(1, CInt(holders.Rows(0)(0)))
    End Sub

End Class
