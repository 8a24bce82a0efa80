<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Jobs 1-4: the start, preferences, window layout, tray, help and exit.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTreeWelcomePageAndRefusesAnyKey()
        OnUi(Sub()
                 StartApp()
                 Assert.True(Main.Visible)
                 Assert.True(ActivationRefused)
                 Assert.Equal({"Open Note Book...", "New Note Book..."}, Main.TreeViewNotes.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                 Assert.NotNull(Main.ControlContainer.Controls("ctlReadOnly"))
                 Assert.True(Main.NotifyIcon1.Visible)
             End Sub)
    End Sub
End Class
