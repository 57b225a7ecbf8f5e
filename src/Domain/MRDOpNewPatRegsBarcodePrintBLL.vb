Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>The data of the new registration barcode printing list, from the database of the
    ''' "MRD" connection string.</summary>
    Public Class MRDOpNewPatRegsBarcodePrintBLL

        ''' <summary>One row per visit of hospital hoCode, by visit date and registration time.
        ''' A bound of DateTime.MinValue is no bound; both bounds are included; a non-empty ptNo
        ''' keeps that patient's visits. type "V" (visits) is the only list there is.</summary>
        Public Function GetNewRegisteredPatientList(ByVal hoCode As String, ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal ptNo As String, ByVal type As String) As DataTable
            Dim sql As String = "SELECT v.pt_no, p.pt_name AS ""ptName"", p.pt_sex AS ""ptSex"", date_part('year', age(v.vsd_date, p.pt_dob))::int AS ""ptAge"", " &
                "v.vsd_date AS ""VSD_DATE"", p.ptd_date, v.doc_name, v.session_desc AS ""SessionDesc"", v.vsn_token AS ""VSN_TOKEN"", " &
                "p.ptc_recordprint, v.counter_desc AS ""CounterDesc"", v.barcode_printed, v.vsc_slno, v.do_code " &
                "FROM visit v JOIN patient p ON p.pt_no = v.pt_no WHERE v.ho_code = @hoCode"
            Dim cmd As New NpgsqlCommand()
            cmd.Parameters.AddWithValue("hoCode", hoCode)
            If fromDate <> DateTime.MinValue Then
                sql &= " AND v.vsd_date >= @fromDate"
                cmd.Parameters.AddWithValue("fromDate", NpgsqlTypes.NpgsqlDbType.Date, fromDate.Date)
            End If
            If toDate <> DateTime.MinValue Then
                sql &= " AND v.vsd_date <= @toDate"
                cmd.Parameters.AddWithValue("toDate", NpgsqlTypes.NpgsqlDbType.Date, toDate.Date)
            End If
            If ptNo <> "" Then
                sql &= " AND v.pt_no = @ptNo"
                cmd.Parameters.AddWithValue("ptNo", ptNo)
            End If
            cmd.CommandText = sql & " ORDER BY v.vsd_date, p.ptd_date"
            Return Fill(cmd)
        End Function

        ''' <summary>The patient's name; "" for an unknown number.</summary>
        Public Function GetPatName(ByVal ptNo As String) As String
            Dim dt As DataTable = Fill(Command("SELECT pt_name FROM patient WHERE pt_no = @ptNo", ptNo))
            If dt.Rows.Count = 0 Then Return ""
            Return dt.Rows(0)(0).ToString()
        End Function

        ''' <summary>The patient's insurance policies, in serial order.</summary>
        Public Function GetPatInsurance(ByVal ptNo As String) As DataTable
            Return Fill(Command("SELECT tpaname AS ""TPANAME"", inc_desc AS ""INC_DESC"", poc_name AS ""POC_NAME"", policynumber AS ""POLICYNUMBER"", " &
                "todate AS ""TODATE"", insuranceserialno AS ""INSURANCESERIALNO"" FROM insurance_policy WHERE pt_no = @ptNo ORDER BY insuranceserialno", ptNo))
        End Function

        Private Function Command(ByVal sql As String, ByVal ptNo As String) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql)
            cmd.Parameters.AddWithValue("ptNo", ptNo)
            Return cmd
        End Function

        Private Function Fill(ByVal cmd As NpgsqlCommand) As DataTable
            Dim dt As New DataTable()
            Using conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("MRD").ConnectionString)
                cmd.Connection = conn
                Using adapter As New NpgsqlDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

    End Class
End Namespace
