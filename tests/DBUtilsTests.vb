Imports DBUtilsMan
Imports Xunit

Public Class DBUtilsTests
    <Fact>
    Public Sub DefaultOrValue_GivesDefaultForNoValueAndWidensSmallInt()
        Assert.Equal(0, DBUtils.DefaultOrValue(Of Integer)(Nothing))
        Assert.Null(DBUtils.DefaultOrValue(Of String)(DBNull.Value))
        Assert.Equal(7, DBUtils.DefaultOrValue(Of Integer)(CShort(7)))
        ' An Integer given for Long is expected to throw rather than widen, so only the
        ' Short-to-Integer case above widens.
        Assert.Throws(Of InvalidCastException)(Function() DBUtils.DefaultOrValue(Of Long)(7))
    End Sub
End Class
