Imports Cylaza.Sysatro.CAS.SqlDataLayer
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Domain

    Public Class EmployeeBL
        ''' <summary>
        ''' Each GetDataTable call opens and closes its own connection, so this one instance serves
        ''' every query and carries nothing between them.
        ''' </summary>
        Private ReadOnly _dataAccess As New DataAccess

        Public Function GetEmpDepartment() As DataTable
            ' The aliases are double-quoted because PostgreSQL folds unquoted names to lowercase.
            ' The quotes keep DP_CODE and DPC_DESC as the DataTable's column names, and the rows
            ' come sorted by description.
            Return _dataAccess.GetDataTable("SELECT DP_CODE AS ""DP_CODE"", DPC_DESC AS ""DPC_DESC"" FROM DEPTMAST ORDER BY DPC_DESC")
        End Function

        Public Function GetEmpType() As DataTable
            Return _dataAccess.GetDataTable("SELECT TY_CODE AS ""TY_CODE"", TYC_NAME AS ""TYC_NAME"" FROM EMPTYPE ORDER BY TYC_NAME")
        End Function

        Public Function GetEmpDesignation() As DataTable
            Return _dataAccess.GetDataTable("SELECT DS_CODE AS ""DS_CODE"", DSC_DESC AS ""DSC_DESC"" FROM DESIGMAST ORDER BY DSC_DESC")
        End Function

        Public Function GetEmpQualification() As DataTable
            ' DISTINCT returns each course once, even when many employees hold it. With no code
            ' column, the course text is both value and label, and ORDER BY 1 sorts on it.
            Return _dataAccess.GetDataTable("SELECT DISTINCT QUA_COURCE AS ""QUA_COURCE"" FROM EMP_QUALIFICATION ORDER BY 1")
        End Function

        Public Function GetEmpProSkills() As DataTable
            Return _dataAccess.GetDataTable("SELECT REGID AS ""REGID"", SUBJECT AS ""SUBJECT"" FROM REG_PROFSKILL ORDER BY SUBJECT")
        End Function

        Public Function GetEmpLanguage() As DataTable
            ' The alias here is lowercase language, so the returned column carries that name,
            ' unlike the uppercase names of the other lookups.
            Return _dataAccess.GetDataTable("SELECT DISTINCT LANGUAGE AS ""language"" FROM EMP_LANGUAGE ORDER BY 1")
        End Function

        ' sCondition is the page's own SQL, starting with AND; it extends the WHERE clause.
        Public Function GetEmpDatatable(ByVal sCondition As String) As DataTable
            ' WHERE 1 = 1 lets sCondition be appended as it is: an empty string returns every
            ' employee, and clauses starting with AND narrow the set. The LEFT JOINs keep
            ' employees whose department, designation, type or skill has no match, leaving those
            ' columns null. Each STRING_AGG subquery folds an employee's courses or languages into
            ' one sorted, comma-separated string, null when there are none. depnCnt counts the
            ' patients that name the employee, and is 0 when there are none.
            Return _dataAccess.GetDataTable(
                "SELECT EMPLOYMAST.EMC_ALIAS AS ""EMPCODE"", EMPLOYMAST.EMC_NAME AS ""EMPNAME"", DEPTMAST.DPC_DESC AS ""DEPARTMENT"", " &
                "DESIGMAST.DSC_DESC AS ""DESIGNATION"", EMPTYPE.TYC_NAME AS ""EMPTYPE"", EMPLOYMAST.EMC_BLOODGROUP AS ""BLOODGROUP"", " &
                "EMPLOYMAST.EMC_PHONE AS ""PHONE"", EMPLOYMAST.EMC_MOBILE AS ""MOBILE"", EMPLOYMAST.EMC_EMAIL AS ""EMAIL"", " &
                "EMPLOYMAST.EMC_GENDER AS ""GENDER"", TO_CHAR(EMPLOYMAST.EMD_DOJ, 'DD/MM/YYYY') AS ""DATEOFJOIN"", " &
                "(SELECT STRING_AGG(Q.QUA_COURCE, ', ' ORDER BY Q.QUA_COURCE) FROM EMP_QUALIFICATION Q WHERE Q.EMC_ALIAS = EMPLOYMAST.EMC_ALIAS) AS ""QUALIFICATIONS"", " &
                "(SELECT STRING_AGG(L.LANGUAGE, ', ' ORDER BY L.LANGUAGE) FROM EMP_LANGUAGE L WHERE L.EMC_ALIAS = EMPLOYMAST.EMC_ALIAS) AS ""KNOWNLANGUAGES"", " &
                "REG_PROFSKILL.SUBJECT AS ""SUBJECT"", EMPLOYMAST.EMC_NATIONALITY AS ""NATIONALITY"", EMPLOYMAST.PT_NO AS ""PT_NO"", " &
                "(SELECT COUNT(*) FROM PATIENTMAST P WHERE P.PTC_EMPCODE = EMPLOYMAST.EMC_ALIAS) AS ""depnCnt"" " &
                "FROM EMPLOYMAST " &
                "LEFT JOIN DEPTMAST ON DEPTMAST.DP_CODE = EMPLOYMAST.EMC_DEPT " &
                "LEFT JOIN DESIGMAST ON DESIGMAST.DS_CODE = EMPLOYMAST.EMC_DESIG " &
                "LEFT JOIN EMPTYPE ON EMPTYPE.TY_CODE = EMPLOYMAST.EMC_TYPE " &
                "LEFT JOIN REG_PROFSKILL ON REG_PROFSKILL.REGID = EMPLOYMAST.EMC_PROFSKILL " &
                "WHERE 1 = 1 " & sCondition)
        End Function

        ' The patients registered as dependents of the employee; PATIENTMAST.PTC_EMPCODE names the employee.
        Public Function GetEmpDependents(ByVal sEmpCode As String) As DataTable
            ' The code goes in as the empcode parameter, not inside the SQL text. AGE gives years,
            ' months and days since birth, and DATE_PART keeps only the whole years, so a birthday
            ' still to come this year is not yet counted.
            Return _dataAccess.GetDataTable(
                "SELECT PT_NO AS ""PT_NO"", PTC_PTNAME AS ""PTC_PTNAME"", PTC_GENDER AS ""Gender"", TO_CHAR(PTD_DOB, 'DD/MM/YYYY') AS ""DOB"", " &
                "DATE_PART('year', AGE(PTD_DOB))::int AS ""Age"", PTC_ADDR AS ""ADDR"" " &
                "FROM PATIENTMAST WHERE PTC_EMPCODE = @empcode ORDER BY PT_NO",
                New NpgsqlParameter("empcode", sEmpCode))
        End Function

    End Class

End Namespace
