Namespace Cylaza.Mediware.CAS.Core

    ' Infusion / transfusion entries of admitted patients and their item lines
    Public Class InfusionTransfusionBLL

        ''' <summary>
        ''' A to_char pattern with its quotes, spliced into the SQL text; it writes times as
        ''' 16/12/2026 01:00:00 PM, the day-first 12-hour text the entry page shows.
        ''' </summary>
        Private Const TimeFormat As String = "'DD/MM/YYYY HH12:MI:SS AM'"

        ' The patient's entries in force, newest first
        Public Function GetInfusionTransfusionReport(ByVal objDto As InfusionTransfusionDto) As DataTable
            ' One row per entry in force: the inner join drops cancelled lines, so an entry with
            ' no line in force is not listed. ItemList joins name - quantity in line order, e.g.
            ' Dextrose 5% 500ml - 300, Ringer Lactate 500ml - 100. NULLIF turns empty remarks into
            ' nulls, which string_agg skips. RowNo is 1 for the newest entry.
            Return GetDataTable("SELECT row_number() OVER (ORDER BY t.itn_slno DESC) AS RowNo, to_char(t.itd_date, 'DD/MM/YYYY') AS Date," &
                " string_agg(i.it_name || ' - ' || l.itn_qty, ', ' ORDER BY l.itn_order) AS ItemList," &
                " string_agg(NULLIF(l.itc_remarks, ''), ', ' ORDER BY l.itn_order) AS Remarks, d.doc_name AS DocName," &
                " to_char(t.itd_starttime, " & TimeFormat & ") AS startdate, to_char(t.itd_endtime, " & TimeFormat & ") AS enddate," &
                " u.us_name AS UserName, t.itn_slno::text AS DbSlno, string_agg(i.it_name, ', ' ORDER BY l.itn_order) AS ItemName" &
                " FROM infusion_transfusion t JOIN infusion_transfusion_items l ON l.itn_slno = t.itn_slno AND l.itn_cancel <> 'C'" &
                " JOIN items i ON i.it_no = l.it_no LEFT JOIN doctors d ON d.do_code = t.itc_docode LEFT JOIN users u ON u.us_code = t.us_code" &
                " WHERE t.ip_no = @p0 AND t.itn_cancel <> 'C' GROUP BY t.itn_slno, d.doc_name, u.us_name ORDER BY t.itn_slno DESC", objDto.IP_NO)
        End Function

        ' The times and the doctor of the entry ITN_SLNO
        Public Function GetInfusionTransfusionHistory(ByVal objDto As InfusionTransfusionDto) As DataTable
            ' Not filtered on the cancel flag; an unknown number gives no row, and a code with no
            ' doctors row gives a null name.
            Return GetDataTable("SELECT to_char(t.itd_starttime, " & TimeFormat & ") AS itd_Starttime, to_char(t.itd_endtime, " & TimeFormat & ") AS itd_endtime," &
                " d.doc_name AS DOC_NAME, t.itc_docode AS itc_Docode FROM infusion_transfusion t LEFT JOIN doctors d ON d.do_code = t.itc_docode" &
                " WHERE t.itn_slno = @p0", objDto.ITN_SLNO)
        End Function

        ' The item lines in force of the entry ITN_SLNO
        Public Function GetInfusionTransfusionDetails(ByVal objDto As InfusionTransfusionDto) As DataTable
            ' RowSlno and Indx hold the same 1-based position in line order; Verified is the text
            ' True or False, and any value but Y reads as False.
            Return GetDataTable("SELECT row_number() OVER (ORDER BY l.itn_order) AS RowSlno, row_number() OVER (ORDER BY l.itn_order) AS Indx," &
                " l.itn_slno AS ITN_SLNO, l.itn_cancel AS ITN_CANCEL, l.itn_order AS ITN_ORDER, l.it_no AS IT_NO, i.it_name AS ITEM," &
                " l.itn_qty AS ITN_QTY, l.itc_remarks AS ITC_REMARKS," &
                " CASE WHEN l.itc_doubleverified = 'Y' THEN 'True' ELSE 'False' END AS Verified, l.itc_doubleverifyuscode AS ITC_DOUBLEVERIFYUSCODE" &
                " FROM infusion_transfusion_items l JOIN items i ON i.it_no = l.it_no" &
                " WHERE l.itn_slno = @p0 AND l.itn_cancel <> 'C' ORDER BY l.itn_order", objDto.ITN_SLNO)
        End Function

        ' Stores a new entry and its items, numbered in their order, in one transaction
        Public Function Insert_InTrans_Fusion(ByVal objDto As InfusionTransfusionDto) As Boolean
            ' Disposing the transaction without Commit rolls it back, so an exception in any
            ' insert stores neither the entry nor its lines.
            Using conn As NpgsqlConnection = OpenConnection(), tran As NpgsqlTransaction = conn.BeginTransaction()
                ' RETURNING gives back the number the database assigns; storing it in
                ' objDto.ITN_SLNO lets the lines refer to it and the caller read it.
                objDto.ITN_SLNO = CInt(NewCommand("INSERT INTO infusion_transfusion (ip_no, pt_no, itc_docode, itd_starttime, itd_endtime, us_code)" &
                    " VALUES (@p0, @p1, @p2, @p3, @p4, @p5) RETURNING itn_slno", conn,
                    objDto.IP_NO, objDto.PT_NO, objDto.ITC_DOCODE, objDto.ITD_STARTTIME, objDto.ITD_ENDTIME, objDto.US_CODE).ExecuteScalar())
                ' Lines are numbered 1, 2, 3 by their place in InTransItem, whatever ITN_ORDER
                ' they hold; with an empty list the entry is stored, but the report, which joins
                ' on lines, does not list it.
                For i As Integer = 0 To objDto.InTransItem.Count - 1
                    InsertItem(conn, objDto.ITN_SLNO, i + 1, objDto.InTransItem(i))
                Next
                tran.Commit()
            End Using
            Return True
        End Function

        ' Stores the changed times, doctor and user of the entry ITN_SLNO, changes or cancels its lines by ITN_ORDER
        ' and adds the lines that have none, in one transaction
        Public Function Update_InTrans_Fusion(ByVal objDto As InfusionTransfusionDto) As Boolean
            Using conn As NpgsqlConnection = OpenConnection(), tran As NpgsqlTransaction = conn.BeginTransaction()
                ' Matches on itn_slno alone; edt_date takes the database's now().
                NewCommand("UPDATE infusion_transfusion SET itc_docode = @p1, itd_starttime = @p2, itd_endtime = @p3, us_code = @p4, edt_date = now()" &
                    " WHERE itn_slno = @p0", conn, objDto.ITN_SLNO, objDto.ITC_DOCODE, objDto.ITD_STARTTIME, objDto.ITD_ENDTIME, objDto.US_CODE).ExecuteNonQuery()
                Dim nOrder As Integer = CInt(NewCommand("SELECT coalesce(max(itn_order), 0) FROM infusion_transfusion_items WHERE itn_slno = @p0",
                                                        conn, objDto.ITN_SLNO).ExecuteScalar())
                For Each item As InfusionTransfusionItem In objDto.InTransItem
                    ' An empty ITN_ORDER marks a line not yet stored; a number names a stored
                    ' line.
                    If String.IsNullOrEmpty(item.ITN_ORDER) Then
                        nOrder += 1
                        InsertItem(conn, objDto.ITN_SLNO, nOrder, item)
                    Else
                        ' Overwrites every column from the item, itn_cancel included, so a line is
                        ' cancelled by sending it with C; the flags are stored as given, with no
                        ' defaults. CInt throws on a non-numeric order, and a number that matches
                        ' no line changes nothing.
                        NewCommand("UPDATE infusion_transfusion_items SET it_no = @p2, itn_qty = @p3, itc_remarks = @p4, itn_cancel = @p5," &
                            " itc_doubleverified = @p6, itc_doubleverifyuscode = @p7, itd_doubleverifytime = @p8, edt_date = @p9" &
                            " WHERE itn_slno = @p0 AND itn_order = @p1", conn, objDto.ITN_SLNO, CInt(item.ITN_ORDER), item.IT_NO, item.ITN_QTY,
                            item.ITC_REMARKS, item.ITN_CANCEL, item.ITC_DOUBLEVERIFIED, item.ITC_DOUBLEVERIFYUSCODE, item.ITD_DOUBLEVERIFYTIME,
                            item.EDT_DATE).ExecuteNonQuery()
                    End If
                Next
                tran.Commit()
            End Using
            Return True
        End Function

        ' Cancels the patient's entry ITN_SLNO; False where there is no such entry in force
        Public Function Cancel_InTrans_Fusion(ByVal objDto As InfusionTransfusionDto) As Boolean
            Using conn As NpgsqlConnection = OpenConnection()
                ' ExecuteNonQuery counts changed rows: 1 on success, 0 for an unknown number,
                ' another patient's entry or one already cancelled. The lines keep their own
                ' flags.
                Return NewCommand("UPDATE infusion_transfusion SET itn_cancel = 'C', edt_date = now() WHERE itn_slno = @p0 AND pt_no = @p1" &
                    " AND itn_cancel <> 'C'", conn, objDto.ITN_SLNO, objDto.PT_NO).ExecuteNonQuery() > 0
            End Using
        End Function

        Private Sub InsertItem(ByVal conn As NpgsqlConnection, ByVal nSlno As Integer, ByVal nOrder As Integer, ByVal item As InfusionTransfusionItem)
            ' A missing cancel flag is stored as I, the name of enumItemCancel.I, and a missing
            ' verify flag as N; it runs on the caller's connection, inside its transaction.
            NewCommand("INSERT INTO infusion_transfusion_items (itn_slno, itn_order, it_no, itn_qty, itc_remarks, itn_cancel, itc_doubleverified," &
                " itc_doubleverifyuscode, itd_doubleverifytime, edt_date) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", conn,
                nSlno, nOrder, item.IT_NO, item.ITN_QTY, item.ITC_REMARKS, If(item.ITN_CANCEL, GenFunction.enumItemCancel.I.ToString),
                If(item.ITC_DOUBLEVERIFIED, "N"), item.ITC_DOUBLEVERIFYUSCODE, item.ITD_DOUBLEVERIFYTIME, item.EDT_DATE).ExecuteNonQuery()
        End Sub

    End Class

End Namespace
