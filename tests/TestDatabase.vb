Imports System.Configuration
Imports System.IO
Imports Npgsql
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Each test starts from the sample data (db/sample.sql) in the test database.</summary>
Public MustInherit Class TestDatabase

    ''' <summary>
    ''' xUnit builds the class anew for each test, so this runs before every test, emptying the
    ''' listed tables, restarting their identities and loading sample.sql in the same command.
    ''' </summary>
    Protected Sub New()
        Execute("TRUNCATE hospital, opd_setup, billing_counter, outlet, counter, refund_number, refund_serial, salutation, patient, doctor, customer, " &
                "patient_type, lab, lab_procedure, lab_bill, lab_bill_item, op_consolidated_bill, cash_close, lab_refund, lab_refund_item, app_log RESTART IDENTITY CASCADE;" &
                File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.sql")))
    End Sub

    ''' <summary>
    ''' Runs the statement through Scalar and discards its result.
    ''' </summary>
    Protected Shared Sub Execute(ByVal sql As String)
        Scalar(sql)
    End Sub

    ''' <summary>
    ''' Opens a fresh connection per call and returns the first column of the first row; COUNT comes
    ''' back as Long, hence 1L and 2L in the asserts.
    ''' </summary>
    Protected Shared Function Scalar(ByVal sql As String) As Object
        Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("LabBilling").ConnectionString)
            connection.Open()
            Return New NpgsqlCommand(sql, connection).ExecuteScalar()
        End Using
    End Function
End Class
