''' <summary>
''' Saving one variable twice must update its single sys_variable row rather than add another, and
''' reading a name never saved gives Nothing.
''' </summary>
Public Class ModuleVariableTests
    <Fact>
    Public Sub SetTwice_ReadsTheLastValue_UnknownReadsNothing()
        Reset()
        Assert.True(SetVariableValues("test_variable", "first"))
        Assert.True(SetVariableValues("test_variable", "second"))
        Assert.Equal("second", GetVariableValues("test_variable"))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM sys_variable WHERE variable_name=@p0", "test_variable")))
        Assert.Null(GetVariableValues("never_set"))
    End Sub
End Class
