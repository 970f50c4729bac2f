Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core

    Public Class CollectionBLL

        ' Bills not yet collected, dated from..to (whole days); sqlWhere is appended as it is.
        Public Function GetBills(dFrom As Date, dTo As Date, sModule As String, billNo As String, patientName As String, bmcSlNo As String, sqlWhere As String, mrNo As String) As DataTable
            ' The inner query q joins each bill to its patient, and optionally to its outlet,
            ' counter and user, so the outer WHERE can filter on the aliases modl, billno, ptname
            ' and ptno. ouname takes the outlet name and falls back to the counter description.
            ' Each optional filter is skipped when its parameter is the empty string, and the name
            ' filter is a case-insensitive substring match. sqlWhere lands after these filters and
            ' before ORDER BY, so it must begin with AND and may name q's columns.
            Dim sql = "SELECT * FROM (SELECT b.bmc_slno, b.ou_code, b.cn_code, b.ip_no, b.bill_serial AS billserial, b.module, b.modl," &
                " COALESCE(o.ou_name, c.cnc_desc) AS ouname, b.bmd_date, b.bill_no AS billno, b.bill_mode AS billmode, b.pt_no AS ptno," &
                " p.pt_name AS ptname, p.age, p.gender, b.net, b.advance, b.ptpayable, u.us_name AS usname, b.collected" &
                " FROM bill b JOIN patient p ON p.pt_no = b.pt_no LEFT JOIN outlet o ON o.ou_code = b.ou_code" &
                " LEFT JOIN counter c ON c.cn_code = b.cn_code LEFT JOIN users u ON u.us_code = b.us_code) q" &
                " WHERE NOT collected AND bmd_date >= @p0 AND bmd_date < @p1 AND (@p2 = '' OR modl = @p2) AND (@p3 = '' OR billno = @p3)" &
                " AND (@p4 = '' OR ptname ILIKE '%' || @p4 || '%') AND (@p5 = '' OR bmc_slno::text = @p5) AND (@p6 = '' OR ptno = @p6) " &
                sqlWhere & " ORDER BY bmd_date, bmc_slno"
            ' The values bind by position: mrNo is @p6 and bmcSlNo is @p5. The upper bound is the
            ' day after dTo, and the range excludes it, so all of dTo is covered: with dFrom = dTo
            ' = today, the range is today 00:00 up to tomorrow 00:00.
            Return GetTable(sql, dFrom.Date, dTo.Date.AddDays(1), sModule, billNo, patientName, bmcSlNo, mrNo)
        End Function

        ' Records the collection and marks the bill collected, in one transaction; False when the bill is already collected.
        Public Function SaveCollectionEntry(sModule As String, coll As BillCollectionDto) As Boolean
            ' An Npgsql error in either statement returns False. The transaction is then disposed
            ' without a commit, which rolls back the update, and any other exception propagates.
            Try
                Using con = OpenConnection(), tran = con.BeginTransaction()
                    ' The update is also the claim on the bill: because of "AND NOT collected", a
                    ' repeat or concurrent call changes no row.
                    Using cmd = NewCommand(con, "UPDATE bill SET collected = TRUE WHERE bmc_slno = @p0 AND NOT collected", New Object() {coll.BMC_SLNO})
                        ' Leaving here disposes the uncommitted transaction, and nothing has been
                        ' written yet.
                        If cmd.ExecuteNonQuery() = 0 Then Return False
                    End Using
                    ' The 24 values bind as @p0 to @p23 in this order. Nothing strings and empty
                    ' Date? values reach the database as NULL through NewCommand.
                    Using cmd = NewCommand(con, "INSERT INTO collection (bmc_slno, module, cashamt, cashsettled, cashret, chequeamt, chequeno, chequedate, bmc_banktranstype, bp_code, bkc_code," &
                            " chequebank, chequebankacno, cardamt, cardexpdate, nameoncard, cardno, receiptno, authoritycode, sw_code, bmc_swbkcode, cn_code, us_code, ipno)" &
                            " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23)",
                            New Object() {coll.BMC_SLNO, sModule, coll.CASHAMT, coll.CASHSETTLED, coll.CASHRET, coll.CHEQUEAMT, coll.CHEQUENO, coll.CHEQUEDATE, coll.BMC_BANKTRANSTYPE,
                            coll.BP_CODE, coll.BKC_CODE, coll.CHEQUEBANK, coll.CHEQUEBANKACNO, coll.CARDAMT, coll.CARDEXPDATE, coll.NAMEONCARD, coll.CARDNO, coll.RECEIPTNO,
                            coll.AUTHORITYCODE, coll.SW_CODE, coll.BMC_SWBKCODE, coll.CN_CODE, coll.US_CODE, coll.IPNO})
                        cmd.ExecuteNonQuery()
                    End Using
                    ' Only this commit makes the flag update and the inserted collection row
                    ' durable together.
                    tran.Commit()
                    Return True
                End Using
            Catch ex As NpgsqlException
                Return False
            End Try
        End Function

        Public Function GetCounter(hoCode As String, counterCode As String) As DataTable
            ' Returns an empty table when the counter code does not belong to that hospital.
            Return GetTable("SELECT cnc_desc FROM counter WHERE ho_code = @p0 AND cn_code = @p1", hoCode, counterCode)
        End Function

    End Class

End Namespace
