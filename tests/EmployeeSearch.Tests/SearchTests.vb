Imports System.IO
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests run one at a time, as the assembly attribute sets, because one test renames EMPLOYMAST and
''' any search running meanwhile would fail.
''' </summary>
Public Class SearchTests

    ''' <summary>
    ''' Each case gives the expected codes, space-separated and sorted, then field and value pairs.
    ''' Lowercase values such as ahmed still match, and in the last two cases both criteria must
    ''' hold.
    ''' </summary>
    <Theory>
    <InlineData("E003", "txtEmpid", "e003")>
    <InlineData("E001 E009", "txtEmpName", "ahmed")>
    <InlineData("E001 E002 E009", "cmbEmpDept", "CARD")>
    <InlineData("E006 E010", "cmbEmpType", "VISIT")>
    <InlineData("E008 E009", "cmbEmpDesignation", "PHARM")>
    <InlineData("E003 E004 E010", "cmbEmpProSkills", "SK02")>
    <InlineData("E004 E009", "txtEmpCountry", "jordan")>
    <InlineData("E001 E005", "txtEmpDateOfJoin", "15/03/2015")>
    <InlineData("E001 E003 E005 E010", "cmbEmpQualification", "MBBS")>
    <InlineData("E003 E004 E007 E009", "cmbEmpLanguageKnown", "ARABIC")>
    <InlineData("E005", "cmbEmpQualification", "MD", "cmbEmpLanguageKnown", "MALAYALAM")>
    <InlineData("E001 E005", "cmbEmpDesignation", "CONS", "cmbEmpType", "PERM")>
    Public Sub SearchFindsTheActiveEmployeesThatMeetEveryCriterion(ByVal codes As String, ParamArray fields() As String)
        Dim page As New PageClient()
        page.Search(fields)
        Assert.Equal(codes.Split(" "c), page.Codes().OrderBy(Function(c) c).ToArray())
    End Sub

    <Fact>
    Public Sub SearchWithNoCriterionOrNoMatchSaysSo()
        Dim page As New PageClient()
        ' With no fields, Search posts only the button alongside the form's current values.
        Assert.Contains("ShowError('Warning','Please enter atleast one criteria');", page.Search())
        Assert.Contains("ShowError('Warning','No employees found in given criteria');", page.Search("txtEmpName", "NOBODY"))
        ' A match in the database that the in-memory qualification filter then empties.
        Assert.Contains("ShowError('Warning','No employees found in given criteria');", page.Search("cmbEmpDept", "CARD", "cmbEmpQualification", "MBA"))
        Assert.Empty(page.Codes())
    End Sub

    <Fact>
    Public Sub InactiveSwitchShowsOnlyInactiveEmployees()
        Dim page As New PageClient()
        page.Search("cmbEmpDept", "ADMN")
        Assert.Equal({"E007", "E008"}, page.Codes().OrderBy(Function(c) c).ToArray())
        page.Search("cmbEmpDept", "ADMN", "chkEmpInactive", "on")
        ' Ticking the inactive box replaces the active ADMN employees rather than adding to them.
        Assert.Equal({"E012"}, page.Codes().ToArray())
    End Sub

    <Fact>
    Public Sub PagingShowsTheNextRowsWithTheSerialNumberCountingOn()
        Dim page As New PageClient()
        ' hidHeight 3 sets the page size. Name A matches ten employees, so the pages hold 3, 3, 3
        ' and 1 rows.
        page.Search("txtEmpName", "A", "hidHeight", "3")
        Dim firstPage = page.Codes()
        ' These two fields are what a pager link's postback sends, and Page$2 asks for the second
        ' page.
        page.Post("__EVENTTARGET", "grdEmployeeSearch", "__EVENTARGUMENT", "Page$2")
        ' Serial numbers go on from the first page instead of restarting at 1.
        Assert.Equal({"4", "5", "6"}, page.GridRows().Skip(1).Select(Function(r) r(0)).ToArray())
        Assert.Empty(page.Codes().Intersect(firstPage))
        page.Post("__EVENTTARGET", "grdEmployeeSearch", "__EVENTARGUMENT", "Page$Last")
        Assert.Equal({"10"}, page.GridRows().Skip(1).Select(Function(r) r(0)).ToArray())
    End Sub

    <Fact>
    Public Sub PageSizeIsHidHeightWhenAboveOneElseTen()
        Dim page As New PageClient()
        page.Search("txtEmpName", "A", "hidHeight", "4")
        Assert.Equal(4, page.Codes().Count)
        ' Ten rows at four per page make three pages of 4, 4 and 2, so a Page$3 link exists.
        Assert.Contains("Page$3", page.Html)
        page = New PageClient()
        page.Search("txtEmpName", "A", "hidHeight", "1")
        ' A height of 1 falls back to ten rows, so all ten matches fit on one page.
        Assert.Equal(10, page.Codes().Count)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFormAndHidesTheResults()
        Dim page As New PageClient()
        page.Search("txtEmpName", "A", "cmbEmpDept", "CARD")
        Assert.NotEmpty(page.Codes())
        ' This post also ticks Inactive and fills Country, so Clear must reset the values sent
        ' with it, not only earlier ones.
        page.Post("__EVENTTARGET", "btnClear", "chkEmpInactive", "on", "txtEmpCountry", "INDIA")
        Assert.Empty(page.Codes())
        Assert.Matches("<input name=""txtEmpName"" [^>]*value=""""", page.Html)
        Assert.Matches("<input name=""txtEmpCountry"" [^>]*value=""""", page.Html)
        Assert.DoesNotMatch("<input [^>]*name=""chkEmpInactive""[^>]*checked", page.Html)
        Assert.Matches("<option selected=""selected"" value="""">--Select--</option>", page.Html)
        Assert.DoesNotMatch("<option selected=""selected"" value=""CARD"">", page.Html)
    End Sub

    <Fact>
    Public Sub OkShowsExactlyTheTickedColumnsAndKeepsTheResults()
        Dim page As New PageClient()
        page.Search("txtEmpName", "AHMED")
        ' Nothing drops a checkbox from the post, as an unticked box sends nothing, so only Phone
        ' and Nationality stay ticked.
        page.Post("__EVENTTARGET", "btnOK", "chkEmpId", Nothing, "chkEmpName", Nothing, "chkDepartment", Nothing, "chkDesignation", Nothing,
                  "chkEmpType", Nothing, "chkEmpBlodGrp", Nothing, "chkPhone", "on", "chkNationality", "on")
        ' Besides the two ticked columns, Sl#, Patient ID and an unnamed last column remain, and
        ' Nationality is headed Country.
        Assert.Equal({"Sl#", "Phone", "Country", "Patient ID", ""}, page.GridRows()(0))
        ' The header plus E001 and E009, the two AHMED matches.
        Assert.Equal(3, page.GridRows().Count)
        Assert.Contains("INDIA", page.GridRows()(1))
    End Sub

    <Fact>
    Public Sub ExportSendsEveryMatchingRowAsAnExcelFile()
        Dim page As New PageClient()
        page.Search("txtEmpName", "A", "hidHeight", "3")
        ' The reply is the file itself, so Codes now reads its rows: all ten matches, not the
        ' three of the page shown.
        page.Post("__EVENTTARGET", "btnExportExcel")
        Assert.Equal("application/vnd.ms-excel", page.Response.Content.Headers.ContentType.MediaType)
        Assert.Equal("EmployeeSearchResult.xls", page.Response.Content.Headers.ContentDisposition.FileName)
        Assert.Equal(10, page.Codes().Count)
    End Sub

    <Fact>
    Public Sub FailingSearchSaysSoAndLogsTheException()
        ' The path assumes the site's root is src, since AddToLogFile writes ErrorLog.txt to the
        ' application root.
        Dim log = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../src/ErrorLog.txt"))
        Dim page As New PageClient()
        Using con As New NpgsqlConnection("Host=127.0.0.1;Port=5433;Database=hospital;Username=postgres")
            con.Open()
            Dim rename = Sub(sql As String)
                             Using cmd As New NpgsqlCommand(sql, con)
                                 cmd.ExecuteNonQuery()
                             End Using
                         End Sub
            ' With the table renamed, the page's query fails with PostgreSQL error 42P01,
            ' undefined table.
            rename("ALTER TABLE EMPLOYMAST RENAME TO EMPLOYMAST_AWAY")
            Try
                Assert.Contains("ShowError('Warning','Failed to search employee');", page.Search("txtEmpName", "A"))
            Finally
                ' Restoring the table in Finally keeps later tests working even if the assertion
                ' fails.
                rename("ALTER TABLE EMPLOYMAST_AWAY RENAME TO EMPLOYMAST")
            End Try
        End Using
        ' The error names employmast in lowercase because PostgreSQL folds the unquoted table
        ' name.
        Assert.Contains("Method : EmployeeSearch , Exception: 42P01: relation ""employmast"" does not exist", File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub MergeDupRowsKeepsOneRowForEachEmployee()
        Dim dt As New DataTable
        For Each column In {"EMPCODE", "EMPNAME", "PT_NO", "depnCnt"}
            dt.Columns.Add(column)
        Next
        dt.Rows.Add("E001", "AHMED KHAN", DBNull.Value, 2)
        dt.Rows.Add("E001", "AHMED KHAN", "P1001", DBNull.Value)
        dt.Rows.Add("E002", "MARIA JOSEPH", "P1002", 0)
        ' E001 appears twice, one row holding depnCnt and the other PT_NO. The merge keeps one
        ' E001 row with both values, and E002 passes through unchanged.
        Dim merged = New FrontDesk_EmployeeSearch().MergeDupRows(dt)
        Assert.Equal({"E001 P1001 2", "E002 P1002 0"}, merged.Rows.Cast(Of DataRow).Select(Function(r) r("EMPCODE") & " " & r("PT_NO") & " " & r("depnCnt")).ToArray())
    End Sub

End Class
