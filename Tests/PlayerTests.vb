Imports YouAreTheLiar

Public Class PlayerTests

    <Fact>
    Public Sub StartListsScenariosByTitle()
        EmptyFolder("Scenarios")
        SaveScenario("a.URTLSc", "タイトルA")
        Using f As New Start
            f.Show()
            Assert.Equal({"タイトルA"}, f.cmbScenarios.Items.Cast(Of DataRowView).Select(Function(r) r("title")))
        End Using
    End Sub

End Class
