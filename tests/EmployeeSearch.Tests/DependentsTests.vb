Imports System.Text.RegularExpressions

Public Class DependentsTests

    ''' <summary>
    ''' Single fails the test unless exactly one row has a cell whose text is the code.
    ''' </summary>
    Private Shared Function RowOf(ByVal page As PageClient, ByVal code As String) As String
        Return page.RowHtml().Single(Function(r) r.Contains(">" & code & "<"))
    End Function

    <Fact>
    Public Sub DependentsButtonShowsThatEmployeesDependents()
        Dim page As New PageClient()
        page.Search("txtEmpName", "AHMED")
        Dim button = Regex.Match(RowOf(page, "E001"), "<input type=""image"" name=""([^""]+)""").Groups(1).Value
        ' The button posts the whole page, as the dependents lie outside the UpdatePanel.
        Assert.Matches("_updateControls\(\[[^\]]*\], \[[^\]]*\], \[[^\]]*'" & Regex.Escape(button) & "'", page.Html)
        ' An image button posts its click point as name.x and name.y, and that pair is what marks
        ' the button as clicked.
        page.Post(button & ".x", "5", button & ".y", "5")
        Dim table = Regex.Match(page.Html, "<table id='tblDependentList'.*?</table>", RegexOptions.Singleline).Value
        ' Skip(1) drops the header, and each remaining row becomes its cell texts joined by a bar.
        Dim rows = Regex.Matches(table, "<tr>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match).Skip(1).
            Select(Function(r) String.Join("|", Regex.Matches(r.Value, "<td[^>]*>(.*?)</td>").Cast(Of Match).Select(Function(c) c.Groups(1).Value))).ToArray()
        ' Whole years since birth: the year difference, less one if this year's birthday is still
        ' ahead, matching the page's Age column.
        Dim age = Function(dob As Date) Date.Today.Year - dob.Year - If(Date.Today < dob.AddYears(Date.Today.Year - dob.Year), 1, 0)
        Assert.Equal({"P2001|AYESHA KHAN|FEMALE|09/09/1983|" & age(#9/9/1983#) & "|12 PALM STREET",
                      "P2002|ZAID KHAN|MALE|18/04/2012|" & age(#4/18/2012#) & "|12 PALM STREET"}, rows)
        Assert.Contains("SetdependendsDataTable();SetdependendsDialog();", page.Html)
    End Sub

    <Fact>
    Public Sub EmployeeWithoutDependentsHasNoButton()
        Dim page As New PageClient()
        page.Search("cmbEmpDept", "CARD")
        ' E002 has no dependents, so its button is hidden with display:none, while E001's button
        ' stays visible.
        Assert.Contains("display:none", RowOf(page, "E002"))
        Assert.DoesNotContain("display:none", RowOf(page, "E001"))
    End Sub

End Class
