''' <summary>
''' Checks that assigning Config notifies only when the table is a different one, and that
''' SetIfChanged replaces its target only when the values differ.
''' </summary>
Public Class GlobalVariablesTests
    <Fact>
    Public Sub NotifiesOnlyWhenADifferentTableIsAssigned()
        Dim calls As New List(Of (String, Object))
        SubscribeToPropertyChanged(Sub(name, value) calls.Add((name, value)))
        Dim first As New Dictionary(Of String, Object)
        Config = first
        Config = first
        ' Changing the table in place sends no notice; only reassignment does.
        first("Theme") = "Dark"
        Dim second As New Dictionary(Of String, Object)
        Config = second
        Assert.Equal(Of (String, Object))({("Config", first), ("Config", second)}, calls)
        Assert.Same(second, Config)
    End Sub

    <Fact>
    Public Sub SetIfChangedOverwritesOnlyWhenValuesDiffer()
        ' A fresh string instance, so Assert.Same can tell whether SetIfChanged replaced it.
        Dim original As New String("a"c, 1)
        Dim target = original
        Assert.False(SetIfChanged("a", target))
        Assert.Same(original, target)
        Assert.True(SetIfChanged("b", target))
        Assert.Equal("b", target)
    End Sub
End Class
