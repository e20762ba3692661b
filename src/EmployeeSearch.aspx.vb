Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Globalization
Imports Cylaza.Sysatro.CAS.SqlDataLayer
Imports System.Web.UI
Imports System.Web.UI.WebControls


Public Partial Class FrontDesk_EmployeeSearch
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Shared helper that every event handler uses to register client scripts and write log
    ''' entries; EmployeeSearch creates its own separate GenFunction instance for the same purposes.
    ''' </summary>
    Dim _genFunction As New GenFunction

    ''' <summary>
    ''' Runs only the postback branch for a real click. It refuses to search when every filter box
    ''' and list is blank and the inactive box is unchecked. Otherwise it returns the grid to the
    ''' first page and rebuilds the results from the current inputs.
    ''' </summary>
    Protected Sub btnEmployeeSearch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmployeeSearch.Click


        If (IsPostBack) Then
            _genFunction.RunScript(Me, "calender();", False)
            ' Uses non-short-circuit And, so every control is read. Ticking only "inactive" still
            ' counts as a criterion and lets the search run.
            If txtEmpid.Value.Trim.Length = 0 And txtEmpName.Value.Trim.Length = 0 And cmbEmpLanguageKnown.Value.Trim.Length = 0 And cmbEmpProSkills.Value.Trim.Length = 0 And cmbEmpQualification.Value.Trim.Length = 0 And cmbEmpDept.Value.Trim.Length = 0 And txtEmpDateOfJoin.Value.Trim.Length = 0 And txtEmpCountry.Value.Trim.Length = 0 And cmbEmpDesignation.Value.Trim.Length = 0 And cmbEmpType.Value.Trim.Length = 0 And chkEmpInactive.Checked = False Then
                txtEmpid.Focus()
                _genFunction.RunScript(Me, "ShowError('Warning','Please enter atleast one criteria');", False)
            Else
                ' Resetting the page index keeps a new, smaller result set from opening on a page
                ' number that no longer exists.
                grdEmployeeSearch.PageIndex = 0
                _genFunction.RunScript(Me, "$('#ui-datepicker-div').hide();", True)
                EmployeeSearch()

            End If
        Else
            _genFunction.RunScript(Me, "SetdependendsDataTable(); ", True)
        End If


    End Sub

    ''' <summary>
    ''' Builds a jQuery snippet for divMessage. An empty message clears and hides the div. Any other
    ''' message is set as the div's HTML and shown, and by default fades out after 6000 ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sText As String
        If sMessage = "" Then
            sText = "$('#divMessage').html('').hide();"
        Else
            sText = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"
            If bAutoHide Then
                sText = sText & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If
        ' The key combines a timestamp to the second with a random number, so two calls in the
        ' same request get different keys. RegisterClientScriptBlock skips a second block that has
        ' the same type and key.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(500)),
                     sText, True)
    End Sub


    ''' <summary>
    ''' Turns the filter inputs into a string of "AND ..." SQL conditions and passes it to
    ''' EmployeeBL.GetEmpDatatable. It then removes duplicate rows, applies the qualification and
    ''' language filters in memory, binds the grid and shows or hides the client panels. Paging,
    ''' column selection, export and row commands all call it again, so the grid is always rebuilt
    ''' from whatever the inputs hold at that moment.
    ''' </summary>
    Private Sub EmployeeSearch()

        Dim _hospitalSettings As New Cylaza.Sysatro.CAS.Core.HospitalSettingsDto
        Dim _EmployeeBL As New EmployeeBL
        Dim _SettingsBLL As SettingsBLL
        Dim _sQuery As String = ""
        Dim _dtEmpList As New DataTable
        Dim _functions As New GenFunction
        _SettingsBLL = New SettingsBLL
        Dim _Isdate As Boolean
        Dim _Doj As Date
        Dim _ToDay As Date = Date.Today
        Dim _LastSevenDays As Date = DateAdd(DateInterval.Day, -7, _ToDay)
        ' Parses the joining date before the query is built. The result is only consulted when the
        ' date box is non-empty.
        _Isdate = _functions.ConvertToDate(txtEmpDateOfJoin.Value, _Doj, "dd/MM/yyyy")

        Try
            _hospitalSettings = _SettingsBLL.GetHospitalSettings
            ' The active/inactive condition is always added, so the condition string is never
            ' empty. Every condition that follows also starts with AND.
            If chkEmpInactive.Checked = True Then
                _sQuery = _sQuery & "AND EMPLOYMAST.EML_ACTIVE = 'F'"
            Else
                _sQuery = _sQuery & "AND EMPLOYMAST.EML_ACTIVE  <> 'F'"
            End If

            If txtEmpid.Value.Trim.Length > 0 Then
                Dim _PatientBLL As New PatientBLL
                ' Writes the uppercased ID back to the browser box with apostrophes removed. The
                ' SQL copy on the next line doubles them instead.
                _genFunction.RunScript(Me, "$('#txtEmpid').val('" & txtEmpid.Value.Trim.ToUpper.Replace("'", "") & "')", False)
                ' Doubling apostrophes keeps them inside the SQL string literal, e.g. O'NEIL
                ' becomes 'O''NEIL'. The ID must match exactly, while the name and nationality
                ' filters match substrings.
                _sQuery = _sQuery & "AND EMPLOYMAST.EMC_ALIAS= '" & txtEmpid.Value.Trim.ToUpper.Replace("'", "''") & "'  "
            End If
            If txtEmpName.Value.Trim.Length > 0 Then
                ' Substring match on the uppercased name, e.g. "ram" becomes LIKE '%RAM%'.
                _sQuery = _sQuery & "AND EMPLOYMAST.EMC_NAME LIKE '%" & txtEmpName.Value.Trim.ToUpper.Replace("'", "''") & "%'  "
            End If
            If cmbEmpDept.Value.Trim.Length > 0 Then
                _sQuery = _sQuery & "AND  DEPTMAST.DP_CODE = '" & cmbEmpDept.Value.Trim.Replace("'", "''") & "'  "
            End If
            If cmbEmpDesignation.Value.Trim.Length > 0 Then
                _sQuery = _sQuery & "AND  DESIGMAST.DS_CODE = '" & cmbEmpDesignation.Value.Trim.Replace("'", "''") & "'  "
            End If

            If txtEmpCountry.Value.Trim.Length > 0 Then
                ' Both sides are uppercased, so nationality matching ignores case.
                _sQuery = _sQuery & "AND UPPER(EMPLOYMAST.EMC_NATIONALITY) LIKE '%" & txtEmpCountry.Value.Trim.ToUpper.Replace("'", "''") & "%'  "
            End If

            If txtEmpDateOfJoin.Value.Trim.Length > 0 Then
                ' An unparseable date stops the method before any query runs. The grid keeps
                ' whatever it showed before.
                If Not _Isdate Then
                    _functions.RunScript(Me, "ShowError('Warning','Please enter the date of joining as dd/MM/yyyy');", False)
                    Exit Sub
                End If
                ' Formatting with the invariant culture keeps the '/' separators whatever the
                ' server culture is, so TO_DATE gets the same dd/MM/yyyy pattern. trunc drops the
                ' stored time of day, so any time on that date matches.
                _sQuery = _sQuery & "and trunc(EMPLOYMAST.EMD_DOJ)= TO_DATE('" & _Doj.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) & "',  'dd/MM/yyyy')"
            End If

            If cmbEmpType.Value.Trim.Length > 0 Then
                _sQuery = _sQuery & "AND EMPTYPE.TY_CODE = '" & cmbEmpType.Value.Trim.ToUpper.Replace("'", "''") & "'  "
            End If
            If cmbEmpProSkills.Value.Trim.Length > 0 Then
                ' The skill list's value is a REGID, matched here as a substring of
                ' REG_PROFSKILL.REGID.
                _sQuery = _sQuery & "AND  REG_PROFSKILL.REGID LIKE '%" & cmbEmpProSkills.Value.Trim.Replace("'", "''") & "%'  "
            End If

            ' Trims the string and then drops a trailing " AND" or " OR". The conditions above
            ' start with AND rather than end with it, so this only acts if a condition ends that
            ' way.
            _sQuery = _sQuery.Trim
            If Right(_sQuery.ToUpper, 4) = " AND" Then
                _sQuery = _sQuery.Substring(0, _sQuery.Length - 4)
            ElseIf Right(_sQuery.ToUpper, 3) = " OR" Then
                _sQuery = _sQuery.Substring(0, _sQuery.Length - 3)
            End If
            Dim dtTemp As New DataTable
            Dim _dt As New DataTable
            _hospitalSettings = _SettingsBLL.GetHospitalSettings
            _dt = _EmployeeBL.GetEmpDatatable(_sQuery)
            Dim columnNames = (From dc As DataColumn In dtTemp.Columns
                               Select dc.ColumnName).ToArray()
            If Not IsNothing(_dt) AndAlso _dt.Rows.Count > 0 Then
                ' columnNames comes from the empty dtTemp, so the array has no entries.
                ' DataView.ToTable then keeps every column, and the distinct flag removes rows
                ' that are identical in all columns.
                Dim SearchedTable As DataTable = _dt.DefaultView.ToTable(True, columnNames).Rows.OfType(Of DataRow)().CopyToDataTable
                ' Collapses the remaining rows that share an EMPCODE (see MergeDupRows).
                _dtEmpList = MergeDupRows(SearchedTable)
                If IsNothing(_dtEmpList) Then
                    grdEmployeeSearch.DataSource = Nothing
                    grdEmployeeSearch.DataBind()
                    btnDiv.Visible = False
                    _functions.RunScript(Me, "$('#PatientSearch').show();$('#ColumnDiv').hide();", True)
                    _functions.RunScript(Me, "$('#SearchListDiv').hide();", True)
                    _functions.RunScript(Me, "ShowError('Warning','No employees found in given criteria');", False)
                    Exit Sub
                Else
                    ' Qualification is filtered in memory against the QUALIFICATIONS column. When
                    ' no row matches, CopyToDataTable throws on the empty array. The catch then
                    ' clears _dtEmpList, which makes the "no employees" branch below run and skips
                    ' the language filter.
                    If _dtEmpList.Rows.Count > 0 AndAlso cmbEmpQualification.Value.Trim.Length > 0 Then
                        Try
                            dtTemp = _dtEmpList.Select("QUALIFICATIONS like '%" + cmbEmpQualification.Value.Trim.ToUpper.Replace("'", "''") + "%'").CopyToDataTable()
                        Catch ex As Exception
                            _dtEmpList.Clear()
                            dtTemp.Dispose()
                        End Try
                    End If
                    If _dtEmpList.Rows.Count > 0 AndAlso cmbEmpLanguageKnown.Value.Trim.Length > 0 Then

                        Try
                            ' Language filtering narrows the qualification result when that has
                            ' rows, and otherwise starts from the full merged list. A failed match
                            ' clears _dtEmpList in the same way as above.
                            dtTemp = If(dtTemp.Rows.Count > 0, dtTemp, _dtEmpList).Select("KNOWNLANGUAGES like '%" + cmbEmpLanguageKnown.Value.Trim.ToUpper.Replace("'", "''") + "%'").CopyToDataTable()
                        Catch ex As Exception
                            _dtEmpList.Clear()
                            dtTemp.Dispose()
                        End Try
                    End If

                End If
                ' Zero rows here means the database returned rows but the in-memory filters
                ' removed all of them.
                If _dtEmpList.Rows.Count = 0 Then
                    grdEmployeeSearch.DataSource = Nothing
                    grdEmployeeSearch.DataBind()
                    btnDiv.Visible = False
                    _functions.RunScript(Me, "$('#PatientSearch').show();$('#ColumnDiv').hide();", True)
                    _functions.RunScript(Me, "$('#SearchListDiv').hide();", True)
                    _functions.RunScript(Me, "ShowError('Warning','No employees found in given criteria');", False)
                    Exit Sub
                Else
                    ' hidHeight carries a page size from the client. Val reads the leading number,
                    ' e.g. "15px" gives 15. Values of 1 or less leave the current page size in
                    ' place.
                    If Val(hidHeight.Value) > 1 Then
                        grdEmployeeSearch.PageSize = Val(hidHeight.Value)
                    End If
                    ' The filtered copy is bound when it has rows; otherwise the unfiltered merged
                    ' list is bound.
                    If dtTemp.Rows.Count > 0 Then

                        grdEmployeeSearch.DataSource = dtTemp
                        grdEmployeeSearch.DataBind()
                    Else
                        grdEmployeeSearch.DataSource = _dtEmpList
                        grdEmployeeSearch.DataBind()
                    End If

                    btnDiv.Visible = True
                    ' Clear stays disabled while results are shown; btnClear_ServerClick turns it
                    ' back on.
                    btnClear.Disabled = True
                    _functions.RunScript(Me, "$('#PatientSearch').hide();$('#divdemmy').show();  $('#imgViewSearch').show();", True)
                    _functions.RunScript(Me, "$('#SearchListDiv').show();", True)
                End If

            Else
                ' Reached when the SQL query itself returned no rows.
                _functions.RunScript(Me, "$('#PatientSearch').show();$('#ColumnDiv').hide();", True)
                _functions.RunScript(Me, "$('#SearchListDiv').hide();", True)
                _functions.RunScript(Me, "ShowError('Warning','No employees found in given criteria');", False)
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception is logged with the method name, message and request URL, and the user
            ' sees only a generic warning.
            _dtEmpList.Dispose()
            _functions.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _functions.RunScript(Me, "ShowError('Warning','Failed to search employee');", False)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every filter. Each list goes back to index 0, the empty-valued "--Select--" item
    ''' added in Page_Load, so EmployeeSearch treats those lists as unset.
    ''' </summary>
    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.ServerClick
        _genFunction.RunScript(Me, "$('#SearchListDiv').hide();$('#divdemmy').hide();", True)
        grdEmployeeSearch.DataSource = Nothing
        grdEmployeeSearch.DataBind()

        txtEmpid.Value = ""
        txtEmpName.Value = ""
        txtEmpCountry.Value = ""
        txtEmpDateOfJoin.Value = ""


        cmbEmpDept.SelectedIndex = 0
        cmbEmpType.SelectedIndex = 0
        cmbEmpDesignation.SelectedIndex = 0
        cmbEmpProSkills.SelectedIndex = 0
        cmbEmpQualification.SelectedIndex = 0
        cmbEmpLanguageKnown.SelectedIndex = 0
        chkEmpInactive.Checked = False
        txtEmpid.Focus()
        btnClear.Disabled = False
        _genFunction.RunScript(Me, " $('#DivPatInfo').fadeOut(1000);", False)

    End Sub

    ''' <summary>
    ''' On the first request only, fills the six lists from EmployeeBL lookups. calender() is
    ''' registered on every load, including postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            txtEmpid.Focus()

            _genFunction.RunScript(Me, "$('#imgViewSearch').hide();", True)

            Dim dt As DataTable
            Dim _employee As New EmployeeBL
            ' This one ListItem instance, with an empty value, is put at index 0 of each list. An
            ' unselected list therefore reports an empty Value and adds no condition.
            Dim li As New ListItem("--Select--", "")

            dt = _employee.GetEmpDepartment
            cmbEmpDept.DataSource = dt
            cmbEmpDept.DataTextField = "DPC_DESC"
            cmbEmpDept.DataValueField = "DP_CODE"
            cmbEmpDept.DataBind()
            cmbEmpDept.Items.Insert(0, li)

            dt = _employee.GetEmpType
            cmbEmpType.DataSource = dt
            cmbEmpType.DataTextField = "TYC_NAME"
            cmbEmpType.DataValueField = "TY_CODE"
            cmbEmpType.DataBind()
            cmbEmpType.Items.Insert(0, li)

            dt = _employee.GetEmpDesignation
            cmbEmpDesignation.DataSource = dt
            cmbEmpDesignation.DataTextField = "DSC_DESC"
            cmbEmpDesignation.DataValueField = "DS_CODE"
            cmbEmpDesignation.DataBind()
            cmbEmpDesignation.Items.Insert(0, li)

            ' No DataValueField is set, so each item's value is its text. EmployeeSearch matches
            ' that text against the QUALIFICATIONS column.
            dt = _employee.GetEmpQualification
            cmbEmpQualification.DataSource = dt
            cmbEmpQualification.DataTextField = "QUA_COURCE"
            cmbEmpQualification.DataBind()
            cmbEmpQualification.Items.Insert(0, li)

            dt = _employee.GetEmpProSkills
            cmbEmpProSkills.DataSource = dt
            cmbEmpProSkills.DataTextField = "SUBJECT"
            ' The value is REGID, which EmployeeSearch matches with LIKE in SQL; the text shown is
            ' SUBJECT.
            cmbEmpProSkills.DataValueField = "REGID"
            cmbEmpProSkills.DataBind()
            cmbEmpProSkills.Items.Insert(0, li)

            ' As with qualification, the language text doubles as the value and is matched against
            ' KNOWNLANGUAGES.
            dt = _employee.GetEmpLanguage
            cmbEmpLanguageKnown.DataSource = dt
            cmbEmpLanguageKnown.DataTextField = "language"
            cmbEmpLanguageKnown.DataBind()
            cmbEmpLanguageKnown.Items.Insert(0, li)

        End If
        _genFunction.RunScript(Me, "calender()", True)
    End Sub

    ''' <summary>
    ''' Re-runs the search after changing the page, because the grid is rebuilt from the inputs
    ''' rather than from stored data.
    ''' </summary>
    Protected Sub grdEmployeeSearch_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdEmployeeSearch.PageIndexChanging
        grdEmployeeSearch.PageIndex = e.NewPageIndex
        EmployeeSearch()
    End Sub

    ''' <summary>
    ''' Maps each checkbox to a grid column by fixed position, 1 to 15; column 0 is never changed.
    ''' Reordering the grid's columns in the markup means updating these indexes. The grid is then
    ''' rebound so the new visibility shows.
    ''' </summary>
    Protected Sub btnOK_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.ServerClick
        Try
            If chkEmpId.Checked = True Then
                grdEmployeeSearch.Columns(1).Visible = True
            Else
                grdEmployeeSearch.Columns(1).Visible = False
            End If
            If chkEmpName.Checked = True Then
                grdEmployeeSearch.Columns(2).Visible = True
            Else
                grdEmployeeSearch.Columns(2).Visible = False
            End If
            If chkDepartment.Checked = True Then
                grdEmployeeSearch.Columns(3).Visible = True
            Else
                grdEmployeeSearch.Columns(3).Visible = False
            End If
            If chkDesignation.Checked = True Then
                grdEmployeeSearch.Columns(4).Visible = True
            Else
                grdEmployeeSearch.Columns(4).Visible = False
            End If
            If chkEmpType.Checked = True Then
                grdEmployeeSearch.Columns(5).Visible = True
            Else
                grdEmployeeSearch.Columns(5).Visible = False
            End If
            If chkEmpBlodGrp.Checked = True Then
                grdEmployeeSearch.Columns(6).Visible = True
            Else
                grdEmployeeSearch.Columns(6).Visible = False
            End If
            If chkPhone.Checked = True Then
                grdEmployeeSearch.Columns(7).Visible = True
            Else
                grdEmployeeSearch.Columns(7).Visible = False
            End If
            If chkMobile.Checked = True Then
                grdEmployeeSearch.Columns(8).Visible = True
            Else
                grdEmployeeSearch.Columns(8).Visible = False
            End If
            If chkEmail.Checked = True Then
                grdEmployeeSearch.Columns(9).Visible = True
            Else
                grdEmployeeSearch.Columns(9).Visible = False
            End If
            If chkGender.Checked = True Then
                grdEmployeeSearch.Columns(10).Visible = True
            Else
                grdEmployeeSearch.Columns(10).Visible = False
            End If
            If chkJoinDate.Checked = True Then
                grdEmployeeSearch.Columns(11).Visible = True
            Else
                grdEmployeeSearch.Columns(11).Visible = False
            End If
            If chkQuali.Checked = True Then
                grdEmployeeSearch.Columns(12).Visible = True
            Else
                grdEmployeeSearch.Columns(12).Visible = False
            End If
            If chkLangKnown.Checked = True Then
                grdEmployeeSearch.Columns(13).Visible = True
            Else
                grdEmployeeSearch.Columns(13).Visible = False
            End If
            If chkProf.Checked = True Then
                grdEmployeeSearch.Columns(14).Visible = True
            Else
                grdEmployeeSearch.Columns(14).Visible = False
            End If
            If chkNationality.Checked = True Then
                grdEmployeeSearch.Columns(15).Visible = True
            Else
                grdEmployeeSearch.Columns(15).Visible = False
            End If

            EmployeeSearch()
            ' Clears and hides any message in divMessage.
            ShowMessage("")
            _genFunction.RunScript(Me, "SetdependendsDataTable(); ", True)
        Catch ex As Exception
            _genFunction.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Turns off paging so every matching row renders, reruns the search, renders the grid to HTML
    ''' and sends it as an .xls attachment. Response.End ends the request by raising
    ''' ThreadAbortException, so the catch block also runs after a successful export.
    ''' </summary>
    Protected Sub btnExportExcel_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportExcel.ServerClick
        Try

            Response.Clear()
            Response.Buffer = True
            Response.AddHeader("content-disposition", "attachment;filename=EmployeeSearchResult.xls")
            Response.Charset = ""
            Response.ContentType = "application/vnd.ms-excel"
            Dim sw As New System.IO.StringWriter()
            Dim hw As New HtmlTextWriter(sw)
            grdEmployeeSearch.AllowPaging = False
            EmployeeSearch()
            grdEmployeeSearch.RenderControl(hw)
            Response.Output.Write(sw.ToString())
            Response.Flush()
            Response.End()
        Catch ex As Exception
            _genFunction.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Left empty so that RenderControl on the grid during export skips the page's check that
    ''' server controls sit inside a form.
    ''' </summary>
    Public Overrides Sub VerifyRenderingInServerForm(ByVal control As Control)
    End Sub

    ''' <summary>
    ''' Rebinds the grid first, since it is not kept between requests, and then opens the dependents
    ''' of the employee code passed as the command argument.
    ''' </summary>
    Protected Sub grdEmployeeSearch_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles grdEmployeeSearch.RowCommand


        If e.CommandName = "ShowDependents" Then
            EmployeeSearch()
            ShowDependents(e.CommandArgument)
        End If
    End Sub

    ''' <summary>
    ''' Builds an HTML table of the employee's dependents, puts it in the modal div and runs the
    ''' client setup for the table and dialog. With no dependents nothing is written and the dialog
    ''' is not opened.
    ''' </summary>
    Private Sub ShowDependents(ByVal empCode As String)
        Dim _AppSettings As New AppSettings
        Try
            Dim _dtDependents As New DataTable
            Dim _EmployeeBl As New EmployeeBL
            Dim sbDependents As New Text.StringBuilder

            _dtDependents = _EmployeeBl.GetEmpDependents(empCode)
            If _dtDependents.Rows.Count > 0 Then

                sbDependents.AppendLine("<div><table id='tblDependentList' class='RulledTable'style='width:100%;' >")
                sbDependents.AppendLine("<thead><tr>")
                sbDependents.AppendLine("<th style='width:20%'>Patient No.</th>")
                sbDependents.AppendLine("<th style='width:20%'>Patient Name</th>")
                sbDependents.AppendLine("<th style='width:10%'>Gender</th>")
                sbDependents.AppendLine("<th style='width:10%'>Dob</th>")
                sbDependents.AppendLine("<th style='width:10%'>Age</th>")
                sbDependents.AppendLine("<th style='width:30%'>Address</th>")
                sbDependents.AppendLine("</tr></thead>")
                sbDependents.AppendLine("<tbody>")
                For Each dr As DataRow In _dtDependents.Rows
                    sbDependents.AppendLine("<tr>")
                    ' Concatenating with "" turns DBNull into an empty string before encoding.
                    ' HtmlEncode keeps field text from being read as markup.
                    sbDependents.AppendLine("<td style='width:20%'>" & Server.HtmlEncode("" & dr("PT_NO")) & "</td>")
                    sbDependents.AppendLine("<td style='width:20%'>" & Server.HtmlEncode("" & dr("PTC_PTNAME")) & "</td>")
                    sbDependents.AppendLine("<td style='width:10%'>" & Server.HtmlEncode("" & dr("Gender")) & "</td>")
                    sbDependents.AppendLine("<td style='width:10%'>" & Server.HtmlEncode("" & dr("DOB")) & "</td>")
                    sbDependents.AppendLine("<td style='width:10%'>" & Server.HtmlEncode("" & dr("Age")) & "</td>")
                    sbDependents.AppendLine("<td style='width:30%'>" & Server.HtmlEncode("" & dr("ADDR")) & "</td>")
                    sbDependents.AppendLine("</tr>")

                Next
                sbDependents.AppendLine("</tbody>")
                sbDependents.AppendLine("</table></div>")
                ModalDivForDependents.InnerHtml = sbDependents.ToString
                _genFunction.RunScript(Me, "SetdependendsDataTable();SetdependendsDialog(); ", True)

            End If
        Catch ex As Exception

            _genFunction.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Groups rows by EMPCODE. A code with one row is copied unchanged. For repeated codes it reads
    ''' the last two columns by position: among rows whose second-to-last column is blank, the last
    ''' such row's final column (0 if DBNull) becomes the group value, not the largest. That value
    ''' is written into the final column of every row in the group. Example: rows (DBNull, 7) and
    ''' ("A", 4) give 7, and only ("A", 7) is kept.
    ''' </summary>
    Public Function MergeDupRows(dtOriginal As DataTable) As DataTable
        Dim dtTemp As DataTable = dtOriginal.Clone()
        Dim _maxPeriod As Integer = 0
        Dim _itemCode As String
        Dim dt As DataTable
        Dim i As Integer
        Dim j As Integer
        Dim arrCode = (From x In dtOriginal.DefaultView.ToTable(True, "EMPCODE").Rows.OfType(Of DataRow)()
                                Select x(0) + "").ToArray()

        For Each _itemCode In arrCode
            ' Each code came from this same table, so Select finds at least one row and
            ' CopyToDataTable does not throw.
            dt = dtOriginal.Select("EMPCODE='" & _itemCode & "'").CopyToDataTable()
            If dt.Rows.Count = 1 Then
                dtTemp.ImportRow(dt.Rows(0))
            ElseIf dt.Rows.Count > 1 Then
                _maxPeriod = 0
                For i = 0 To dt.Rows.Count - 1

                    ' DBNull.ToString is empty, so both blank and null values in the
                    ' second-to-last column count here.
                    If dt.Rows(i)(dt.Columns.Count - 2).ToString.Trim.Length <= 0 Then
                        _maxPeriod = If(IsDBNull(dt.Rows(i)(dt.Columns.Count - 1)), 0, dt.Rows(i)(dt.Columns.Count - 1))
                    End If
                Next
                For j = 0 To dt.Rows.Count - 1
                    dt.Rows(j)(dt.Columns.Count - 1) = _maxPeriod
                    If Not IsDBNull(dt.Rows(j)(dt.Columns.Count - 1)) And Not IsDBNull(dt.Rows(j)(dt.Columns.Count - 2)) Then

                        dtTemp.ImportRow(dt.Rows(j))
                    End If

                Next
            End If

        Next


        Return dtTemp
    End Function


End Class
