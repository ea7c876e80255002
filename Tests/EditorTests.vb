Imports URTheLiarEditor

Public Class EditorTests

    <Fact>
    Public Sub StartListsProjects()
        EmptyFolder("EditorProjects")
        Dim p As New EditorProjects
        p.UpdateProjectInfo({"題名", "作者", "", ""})
        p.DataSet.Tables("stages").Rows.Add("ID0001", 1, "問題", 0, "", "", "", "", "")
        p.Save("proj.URTLproj")
        Using f As New URTheLiarEditor.Start
            f.Show()
            Dim item = f.lvwProjects.Items(0)
            Assert.Equal({"proj.URTLproj", "題名", "1"}, item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        End Using
    End Sub

End Class
