Imports System.Configuration
Imports Npgsql
Imports NpgsqlTypes

Namespace Cylaza.Mediware.CAS.Domain

    ' Reads the store's requisitions and their items from the database named by the PharmacyStore connection string.
    Public Class PharmacyStoreBLL

        ' The store counter's requisitions: the one with the given number, or else those dated from dateFrom to dateTo, both days included.
        Public Function GetREquesitionDetailsList(ByVal storeCounter As String, ByVal dateFrom As Date, ByVal dateTo As Date, ByVal requisitionNo As String) As DataTable
            Dim command As New NpgsqlCommand("SELECT src_slno, sr_no, srd_date, ouc_desc, reqfrom, src_request, src_close, src_cancel FROM store_requisition WHERE store_counter = @counter AND ")
            command.Parameters.AddWithValue("counter", storeCounter)
            If requisitionNo <> "" Then
                command.CommandText &= "sr_no = @number"
                command.Parameters.AddWithValue("number", requisitionNo)
            Else
                command.CommandText &= "srd_date BETWEEN @from AND @to"
                command.Parameters.AddWithValue("from", NpgsqlDbType.Date, dateFrom)
                command.Parameters.AddWithValue("to", NpgsqlDbType.Date, dateTo)
            End If
            command.CommandText &= " ORDER BY srd_date, src_slno"
            Return Fill(command)
        End Function

        ' The item lines of the requisition whose SRC_SLNO is given.
        Public Function GetREquesitionitemList(ByVal srcSlno As String) As DataTable
            Dim command As New NpgsqlCommand("SELECT itc_desc, srn_qty, srn_supqty, srn_canqty, srn_pndqty, srd_depauth, srd_genauth FROM store_requisition_item WHERE src_slno::text = @slno ORDER BY srn_slno")
            command.Parameters.AddWithValue("slno", srcSlno)
            Return Fill(command)
        End Function

        Private Function Fill(ByVal command As NpgsqlCommand) As DataTable
            Dim table As New DataTable
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString)
                command.Connection = connection
                connection.Open()
                table.Load(command.ExecuteReader())
            End Using
            Return table
        End Function
    End Class
End Namespace
