''' <summary>
''' The Rules and About screens read from the Info resource.
''' </summary>
Public Class HelpTests
    <Test> Public Sub Rules_ShowsTheRulesWrappedToTheWindow()
        Main()
        Menu_Rules()
        ' LastDialog is the help form that Poll closed.
        Dim Lines = CType(LastDialog, Frm_Help).ListBox1.Items.Cast(Of String)
        Assert.That(LastDialog.Text, [Is].EqualTo("UFO: Game Rules"))
        ' Every line fits in 70 characters.
        Assert.That(Lines.All(Function(Line) Line.Length <= 70))
        ' The first sentence is wrapped over the first two lines, joined here by a space.
        StringAssert.StartsWith("UFOs fly over your town. Shoot them down before their bombs destroy", Lines(0) & " " & Lines(1))
        Assert.That(Lines, Has.Member(" "))
    End Sub

    <Test> Public Sub About_NamesTheGameAndItsVersion()
        Main()
        Menu_About()
        Assert.That(LastDialog.Text, [Is].EqualTo("UFO: About UFO"))
        Assert.That(CType(LastDialog, Frm_Help).ListBox1.Items, Has.Member("UFO" & Version))
    End Sub
End Class
