Public Class StartTest
    <Fact>
    Public Sub ProgramStartsOnAnEmptyFirstPage()
        Dim state = Run(Function() Tuple.Create(g_Index, Main.MemoBox.Text, Main.Text, Main.Visible))
        Assert.Equal(1, state.Item1)
        Assert.Equal("", state.Item2)
        Assert.Equal("めもめも４ [ 1 ]", state.Item3)
        Assert.True(state.Item4)
    End Sub
End Class
