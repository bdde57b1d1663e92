''' <summary>
''' Checks three database helpers. da_ExecSQL returns False for a batch whose second statement
''' fails, and leaves the first statement's Config row unwritten. da_ExecSQLArr commits either every
''' statement or none. SET_CONFIG_STR inserts an item once and then updates it in place, leaving one
''' row. xUnit builds a new instance for each test, so Started runs before every test.
''' </summary>
Public Class DataAccessTests

    Public Sub New()
        Started()
    End Sub

    <Fact>
    Public Sub ExecSQL_RollsBackAFailingBatch()
        Assert.False(da_ExecSQL("INSERT INTO Config (Item, Value) VALUES ('ROLLBACK1', 'x') INSERT INTO NoSuchTable (a) VALUES (1)"))
        Assert.Equal("", GET_CONFIG_STR("ROLLBACK1"))
    End Sub

    <Fact>
    Public Sub ExecSQLArr_IsAllOrNothing()
        Assert.False(da_ExecSQLArr({"INSERT INTO Config (Item, Value) VALUES ('ARR1', 'x')", "INSERT INTO NoSuchTable (a) VALUES (1)"}))
        Assert.Equal("", GET_CONFIG_STR("ARR1"))
        Assert.True(da_ExecSQLArr({"INSERT INTO Config (Item, Value) VALUES ('ARR2', 'x')", "INSERT INTO Config (Item, Value) VALUES ('ARR3', 'y')"}))
        Assert.Equal("y", GET_CONFIG_STR("ARR3"))
    End Sub

    <Fact>
    Public Sub SetConfig_InsertsANewItemAndUpdatesAnExistingOne()
        Assert.True(SET_CONFIG_STR("CFG_TEST", "one"))
        Assert.True(SET_CONFIG_STR("CFG_TEST", "two"))
        Assert.Equal("two", GET_CONFIG_STR("CFG_TEST"))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM Config WHERE Item = 'CFG_TEST'")))
    End Sub

End Class
