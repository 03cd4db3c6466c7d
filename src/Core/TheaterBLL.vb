Imports System.Configuration
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>The theatre's data: a booking's doctors and nurses, its surgery request, approvals and completion.</summary>
    Public Class TheaterBLL

        ''' <summary>
        ''' Each call opens a new connection from the "Theatre" connection string. Every caller
        ''' wraps it in Using, so it is closed and returned to Npgsql's pool when the caller is
        ''' done.
        ''' </summary>
        Private Shared Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Theatre").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>The rows the query selects; its parameters come as name, value pairs.</summary>
        Private Shared Function Query(ByVal sql As String, ByVal ParamArray parameters As Object()) As DataTable
            ' The connection and the adapter are both disposed as the method returns. The
            ' DataTable is filled in memory, so it stays usable after the connection closes.
            Using connection As NpgsqlConnection = OpenConnection(), adapter As New NpgsqlDataAdapter(sql, connection)
                ' The parameters come in pairs: a name at each even index and its value at the
                ' next one. An odd count leaves the last name without a value, and parameters(i +
                ' 1) then runs past the array and throws.
                For i As Integer = 0 To parameters.Length - 1 Step 2
                    ' Names are given without "@" and are matched to the @name placeholders in the
                    ' SQL. AddWithValue infers the database type from the .NET value.
                    adapter.SelectCommand.Parameters.AddWithValue(CStr(parameters(i)), parameters(i + 1))
                Next
                Dim table As New DataTable
                adapter.Fill(table)
                Return table
            End Using
        End Function

        ''' <summary>The booking's saved doctors and nurses; an empty table when none is saved.</summary>
        Public Function GetResourceAssignmentsByTb_Slno(ByVal tbSlNo As Integer) As DataTable
            ' The quoted aliases keep the upper- and mixed-case column names that callers read,
            ' because PostgreSQL folds unquoted names to lower case. Saved = 1 and Removed = 0
            ' mark every row as already stored, which SaveResourcesAssignments later turns into an
            ' update or a delete. The left joins keep an assignment even when it has no doctor or
            ' nurse row. A doctor row then has null nurse columns, and the reverse holds for a
            ' nurse row.
            Return Query("SELECT a.tbc_type AS ""TBC_TYPE"", a.do_code AS ""DO_CODE"", d.doc_name AS ""DOC_NAME"", d.speciality AS ""SPECIALITY"", " &
                         "a.nr_slno::text AS ""nr_slno"", n.nr_name AS ""nr_name"", a.priority AS ""Priority"", a.resource_priority AS ""ResourcePriority"", " &
                         "1 AS ""Saved"", 0 AS ""Removed"" " &
                         "FROM theatre_resource_assignment a LEFT JOIN doctor d ON d.do_code = a.do_code " &
                         "LEFT JOIN nurse n ON n.nr_slno = a.nr_slno " &
                         "WHERE a.tb_slno = @tbslno ORDER BY a.tbc_type, a.priority", "tbslno", tbSlNo)
        End Function

        ''' <summary>The surgeons (SR) and anaesthesiologists (AN) of the booking's surgery request, not yet saved.</summary>
        Public Function GetResourceAssignFromSurgeryRequestByTb_Slno(ByVal tbSlNo As Integer) As DataTable
            ' The columns match GetResourceAssignmentsByTb_Slno so either table can be shown the
            ' same way. The nurse columns are typed null text. Saved = 0 makes
            ' SaveResourcesAssignments insert every row. The inner joins return an empty table for
            ' a booking with no surgery request, and they drop request rows whose doctor is
            ' missing. Rows are ordered by type and then priority, so priority 1 comes first.
            Return Query("SELECT r.tbc_type AS ""TBC_TYPE"", r.do_code AS ""DO_CODE"", d.doc_name AS ""DOC_NAME"", d.speciality AS ""SPECIALITY"", " &
                         "NULL::text AS ""nr_slno"", NULL::text AS ""nr_name"", r.priority AS ""Priority"", r.resource_priority AS ""ResourcePriority"", " &
                         "0 AS ""Saved"", 0 AS ""Removed"" " &
                         "FROM theatre_booking b JOIN surgery_request_resource r ON r.sr_slno = b.sr_slno " &
                         "JOIN doctor d ON d.do_code = r.do_code " &
                         "WHERE b.tb_slno = @tbslno ORDER BY r.tbc_type, r.priority", "tbslno", tbSlNo)
        End Function

        ''' <summary>The doctors whose names contain the text: code, name, speciality.</summary>
        Public Function GetDoctorsByName(ByVal name As String) As DataTable
            ' strpos on lowered text gives a case-insensitive substring match; for example, "ar"
            ' matches both "Sara Thomas" and "Arun Kumar". A null name becomes "", and strpos with
            ' an empty needle returns 1, so every doctor is then returned.
            Return Query("SELECT do_code AS code, doc_name AS name, speciality FROM doctor " &
                         "WHERE strpos(lower(doc_name), lower(@name)) > 0 ORDER BY doc_name", "name", If(name, ""))
        End Function

        ''' <summary>The nurses whose names contain the text: code, name.</summary>
        Public Function GetNursesByName(ByVal name As String) As DataTable
            ' Here the code is nr_slno, an integer, whereas the doctor query returns a text
            ' do_code.
            Return Query("SELECT nr_slno AS code, nr_name AS name FROM nurse " &
                         "WHERE strpos(lower(nr_name), lower(@name)) > 0 ORDER BY nr_name", "name", If(name, ""))
        End Function

        ''' <summary>The doctor's assignments to other bookings on the booking's surgery day.</summary>
        Public Function GetDoctorAssignmentsOnSurgeryDay(ByVal tbSlNo As Integer, ByVal doCode As String) As DataTable
            ' The self-join pairs the booking with every other booking on the same surgery_date.
            ' The date is formatted as, for example, 22-Dec-2026. An unknown booking number, or a
            ' doctor with no other assignments, gives an empty table.
            Return Query("SELECT o.tb_slno, a.tbc_type, to_char(o.surgery_date, 'DD-Mon-YYYY') AS surgery_date, d.doc_name " &
                         "FROM theatre_booking b JOIN theatre_booking o ON o.surgery_date = b.surgery_date AND o.tb_slno <> b.tb_slno " &
                         "JOIN theatre_resource_assignment a ON a.tb_slno = o.tb_slno JOIN doctor d ON d.do_code = a.do_code " &
                         "WHERE b.tb_slno = @tbslno AND a.do_code = @docode ORDER BY o.tb_slno, a.tbc_type", "tbslno", tbSlNo, "docode", If(doCode, ""))
        End Function

        ''' <summary>
        ''' Stores the list: an item neither saved nor removed is added, one saved and removed is deleted,
        ''' one saved and kept gets its role and order. False when the database refuses; nothing is then stored.
        ''' </summary>
        Public Function SaveResourcesAssignments(ByVal list As List(Of ResourcesAssignmentDto)) As Boolean
            ' Only PostgresException is caught. Any other exception, such as a failed CInt on an
            ' item, reaches the caller.
            Try
                ' Every statement in the list runs in one transaction. Leaving this block without
                ' Commit disposes the transaction uncommitted, so statements already run for
                ' earlier items are undone as well.
                Using connection As NpgsqlConnection = OpenConnection(), transaction As NpgsqlTransaction = connection.BeginTransaction()
                    For Each item As ResourcesAssignmentDto In list
                        Dim sql As String
                        ' Saved false and Removed false means insert; true and true means delete;
                        ' true and false means update. Saved false with Removed true falls through
                        ' to the skip, since a row added and removed before saving was never
                        ' stored.
                        If Not item.Saved AndAlso Not item.Removed Then
                            sql = "INSERT INTO theatre_resource_assignment (tb_slno, tbc_type, do_code, nr_slno, priority, resource_priority, user_code, ho_code) " &
                                  "VALUES (@tbslno, @type, @docode, @nrslno, @priority, @resourcepriority, @usercode, @hocode)"
                        ElseIf item.Saved AndAlso item.Removed Then
                            ' IS NOT DISTINCT FROM treats two nulls as equal. This lets a doctor
                            ' row (null nr_slno) or a nurse row (null do_code) match, where a
                            ' plain = would never match a null.
                            sql = "DELETE FROM theatre_resource_assignment WHERE tb_slno = @tbslno AND tbc_type = @type " &
                                  "AND do_code IS NOT DISTINCT FROM @docode AND nr_slno IS NOT DISTINCT FROM @nrslno"
                        ElseIf item.Saved Then
                            ' Only the order and the role change. user_code and ho_code keep the
                            ' values written by the original insert.
                            sql = "UPDATE theatre_resource_assignment SET priority = @priority, resource_priority = @resourcepriority " &
                                  "WHERE tb_slno = @tbslno AND tbc_type = @type " &
                                  "AND do_code IS NOT DISTINCT FROM @docode AND nr_slno IS NOT DISTINCT FROM @nrslno"
                        Else
                            Continue For
                        End If
                        Using command As New NpgsqlCommand(sql, connection, transaction)
                            ' TheatBookSlNo and PriorityOrder are strings. CInt throws on an empty
                            ' or non-numeric value, and that exception is not a PostgresException.
                            command.Parameters.AddWithValue("tbslno", CInt(item.TheatBookSlNo))
                            command.Parameters.AddWithValue("type", item.ResourceType)
                            ' The type is given explicitly because DBNull carries none. An empty
                            ' or missing code is stored as null, which the delete and update match
                            ' through IS NOT DISTINCT FROM.
                            command.Parameters.AddWithValue("docode", NpgsqlTypes.NpgsqlDbType.Varchar, If(String.IsNullOrEmpty(item.DocCode), DBNull.Value, item.DocCode))
                            command.Parameters.AddWithValue("nrslno", NpgsqlTypes.NpgsqlDbType.Integer, If(String.IsNullOrEmpty(item.NurseSlNo), DBNull.Value, CInt(item.NurseSlNo)))
                            command.Parameters.AddWithValue("priority", CInt(item.PriorityOrder))
                            ' Nothing becomes null, but unlike the codes, an empty string is
                            ' stored as an empty string.
                            command.Parameters.AddWithValue("resourcepriority", NpgsqlTypes.NpgsqlDbType.Varchar, If(item.ResourcePriority, DBNull.Value))
                            command.Parameters.AddWithValue("usercode", NpgsqlTypes.NpgsqlDbType.Varchar, If(item.UserCode, DBNull.Value))
                            command.Parameters.AddWithValue("hocode", NpgsqlTypes.NpgsqlDbType.Varchar, If(item.HoCode, DBNull.Value))
                            command.ExecuteNonQuery()
                        End Using
                    Next
                    ' Commit runs only after every item's statement has succeeded.
                    transaction.Commit()
                End Using
                Return True
            Catch ex As PostgresException
                ' The transaction was never committed, so nothing from this list is stored.
                Return False
            End Try
        End Function

        ''' <summary>"Y" when the doctor has approved the booking's surgery, else "N".</summary>
        Public Function GetDoctorApprovedStatus(ByVal tbSlNo As Integer, ByVal doCode As String, ByVal resourceType As String) As String
            ' The three parameters are bound in name, value pairs.
            Dim approvals As DataTable = Query("SELECT 1 FROM surgery_approval WHERE tb_slno = @tbslno AND do_code = @docode AND tbc_type = @type " &
                                               "AND approved_status = 'Y'", "tbslno", tbSlNo, "docode", doCode, "type", resourceType)
            ' Any number of matching approval rows gives "Y".
            Return If(approvals.Rows.Count > 0, "Y", "N")
        End Function

        ''' <summary>
        ''' True only when the booking exists and surgery_completed is true. A missing booking or a
        ''' null flag gives false.
        ''' </summary>
        Public Function IsSurgeryCompleted(ByVal tbSlNo As Integer) As Boolean
            Return Query("SELECT 1 FROM theatre_booking WHERE tb_slno = @tbslno AND surgery_completed", "tbslno", tbSlNo).Rows.Count > 0
        End Function

    End Class

End Namespace
