Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>The pharmacy store's settings, stock, requisitions and store-to-store issues.</summary>
    Public Class PharmacyStoreBLL

        ''' <summary>The signed-in hospital's decimal places (HON_INVENTORYDECIMAL for rates, HON_DECIMAL for quantities).</summary>
        Public Function GetInventorySettingsForHospital() As DataTable
            Return Query("SELECT hon_inventorydecimal, hon_decimal FROM hospital WHERE mh_code = @p0", SessionHospital())
        End Function

        Public Function GetStoreParams(ByVal storeCode As String) As DataTable
            Return Query("SELECT psc_excessqty, psc_streqfull, psc_siamt, psc_batchselection, psc_directiss_ackmnt, psn_grnqtydecimal FROM ps_store WHERE st_code = @p0", storeCode)
        End Function

        Public Function LoadCommonParameters(ByVal storeCode As String, ByVal hospitalCode As String) As StoreCommonParameters
            Dim parameters As New StoreCommonParameters
            parameters.IssueByLoginUser = CStr(Scalar("SELECT psc_issuebyloginuser FROM ps_store WHERE st_code = @p0 AND mh_code = @p1", storeCode, hospitalCode))
            Return parameters
        End Function

        Public Function Getstoreno(ByVal storeCode As String) As DataTable
            Return Query("SELECT st_code, psc_desc, mh_code FROM ps_store WHERE st_code = @p0", storeCode)
        End Function

        ''' <summary>1 when the store's monthly process of that type has run for the date's month, else 0.</summary>
        Public Function CheckMonthlyProcessExists(ByVal storeCode As String, ByVal docDate As Date, ByVal processType As String) As Integer
            Return CInt(Scalar("SELECT count(*) FROM monthly_process WHERE st_code = @p0 AND mp_type = @p1 AND mp_month = date_trunc('month', @p2::date)::date", storeCode, processType, docDate.Date))
        End Function

        ''' <summary>The requisition with that number raised to the store (and with that serial, when one is given).</summary>
        Public Function GetStoreReqNumberofStoreRequest(ByVal reqNo As String, ByVal storeCode As String, ByVal reqSlno As String) As DataTable
            Return Query("SELECT r.src_slno, r.src_cancel, r.src_reqto, r.src_reqstcode, s.psc_desc, r.srd_date, r.src_mhcode FROM store_req r JOIN ps_store s ON s.st_code = r.src_reqstcode " &
                         "WHERE r.sr_no = @p0 AND r.st_code = @p1 AND (@p2 = '' OR r.src_slno = @p2)", reqNo, storeCode, If(reqSlno, ""))
        End Function

        ''' <summary>How many lines of the requisition still wait for quantity.</summary>
        Public Function getreqcount(ByVal reqSlno As String) As Integer
            Return CInt(Scalar("SELECT count(*) FROM store_req_detail WHERE src_slno = @p0 AND srn_qty - srn_supqty - srn_canqty > 0", reqSlno))
        End Function

        ''' <summary>
        ''' The requisition's lines still to issue, each with the issuing store's batches in stock, earliest
        ''' expiry first. ISS_QTY is what to issue: a store that selects batches gets the item's whole
        ''' proposal on every batch row (the batch choice splits it); any other store gets only the
        ''' batches that the proposal draws on, each with its share.
        ''' </summary>
        Public Function GetRequestItemsBatchesInStoreToStore(ByVal reqSlno As String, ByVal storeCode As String, ByVal stockFlag As String, ByVal requestingStore As String) As DataTable
            Return Query("WITH l AS (SELECT d.src_slno, d.srn_order, d.it_code, d.srn_qty, d.srn_supqty, d.srn_qty - d.srn_supqty - d.srn_canqty AS balqty FROM store_req_detail d " &
                         "  WHERE d.src_slno = @p0 AND d.srn_qty - d.srn_supqty - d.srn_canqty > 0), " &
                         "b AS (SELECT l.*, s.itc_doctype, s.itc_docno, s.itc_slno, s.itd_docdt, s.itc_batchno, s.itd_expdate, s.itn_qty, s.itn_prate, s.itn_mrp, s.itn_originalmrp, " &
                         "  s.itn_pack, s.itn_strip, s.itc_purtype, s.itc_mrptype, s.pdn_barcode, s.itc_manubarcode, i.itc_desc, i.rkc_desc, " &
                         "  sum(s.itn_qty) OVER (PARTITION BY l.srn_order ORDER BY s.itd_expdate NULLS LAST, s.itc_docno, s.itc_slno) AS upto, " &
                         "  sum(s.itn_qty) OVER (PARTITION BY l.srn_order) AS itn_qoh, " &
                         "  (SELECT coalesce(sum(p.itn_qty), 0) FROM stock p WHERE p.st_code = @p2 AND p.it_code = l.it_code) AS pqoh " &
                         "  FROM l JOIN item i ON i.it_code = l.it_code JOIN stock s ON s.it_code = l.it_code AND s.st_code = @p1 AND s.itn_qty > 0), " &
                         "a AS (SELECT b.*, greatest(0, least(b.itn_qty, b.balqty - (b.upto - b.itn_qty))) AS share FROM b) " &
                         "SELECT a.it_code, a.itc_desc, a.srn_qty, a.srn_supqty, a.balqty, a.itn_qoh, a.pqoh, a.src_slno, a.srn_order, " &
                         "  CASE WHEN p.psc_batchselection = 'Y' THEN least(a.balqty, a.itn_qoh) ELSE a.share END AS iss_qty, " &
                         "  a.itc_batchno, a.itd_expdate, a.itn_mrp, a.itn_prate, a.itn_qty, a.itn_pack, a.itn_strip, i.su_code, i.tx_code, " &
                         "  a.itc_docno, a.itd_docdt, a.itc_doctype, a.itc_slno, a.itc_purtype, a.itc_mrptype, a.itn_originalmrp, a.pdn_barcode, a.itc_manubarcode, a.rkc_desc, 'Y' AS batchadded " &
                         "FROM a JOIN item i ON i.it_code = a.it_code JOIN ps_store p ON p.st_code = @p1 " &
                         "WHERE p.psc_batchselection = 'Y' OR a.share > 0 ORDER BY a.srn_order, a.itd_expdate NULLS LAST, a.itc_docno, a.itc_slno", reqSlno, storeCode, requestingStore)
        End Function

        ''' <summary>A saved issue's lines, each with the issue's header columns and the batch's stock left in the issuing store.</summary>
        Public Function GetStoreIssueDetails(ByVal issueSlno As String, ByVal storeCode As String) As DataTable
            Return Query("SELECT h.si_no, h.sic_issuedby, h.sic_recvdby, h.sin_amount, s.psc_desc AS stname, h.sid_date, h.sic_maninno, r.srd_date, h.sic_deststcode, " &
                         "  h.sr_no, r.sr_no AS ""ReqNo"", h.sic_cancel, h.sic_destmhcode, d.sin_qty, d.itn_prate, d.itn_mrp, d.itc_batchno, d.itd_expdate, i.itc_desc, " &
                         "  coalesce(k.itn_qty, 0) AS qoh " &
                         "FROM store_issue h JOIN store_issue_detail d ON d.sic_slno = h.sic_slno JOIN item i ON i.it_code = d.it_code " &
                         "JOIN ps_store s ON s.st_code = h.sic_deststcode LEFT JOIN store_req r ON r.src_slno = h.sr_no " &
                         "LEFT JOIN stock k ON k.st_code = h.st_code AND k.it_code = d.it_code AND k.itc_doctype = d.itc_doctype AND k.itc_docno = d.itc_docno AND k.itc_slno = d.itc_slno " &
                         "WHERE h.sic_slno = @p0 AND h.st_code = @p1 ORDER BY d.sin_order", issueSlno, storeCode)
        End Function

        ''' <summary>How much of the issue the receiving store has acknowledged.</summary>
        Public Function Issuedstockcount(ByVal issueSlno As String) As Integer
            Return CInt(Scalar("SELECT coalesce(sum(sin_ackqty), 0) FROM store_issue_detail WHERE sic_slno = @p0", issueSlno))
        End Function

        ''' <summary>Saves a direct issue: its 10-character serial, or the message that stopped it.</summary>
        Public Function SaveDirectIssuetoStore(ByVal dto As StoreIssueMasterDto) As Object
            Return SaveIssue(dto, Nothing)
        End Function

        ''' <summary>Saves an issue against the requisition dto.SR_NO: its serial, or the message that stopped it.</summary>
        Public Function SaveIssuetoStore(ByVal dto As StoreIssueMasterDto) As Object
            Return SaveIssue(dto, dto.SR_NO)
        End Function

        ''' <summary>
        ''' In one transaction: writes the issue and its lines, takes each line out of its batch in the
        ''' issuing store, puts it into the receiving store when the issue is marked, and adds it to the
        ''' requisition's supplied quantity. Nothing is written when a line cannot be met.
        ''' </summary>
        Private Function SaveIssue(ByVal dto As StoreIssueMasterDto, ByVal reqSlno As String) As Object
            Using connection As NpgsqlConnection = Open()
                Using tx As NpgsqlTransaction = connection.BeginTransaction()
                    Dim slno As String = CStr(Query(connection, tx, "SELECT lpad(nextval('store_issue_seq')::text, 10, '0')").Rows(0)(0))
                    Dim siNo As String = CStr(Query(connection, tx, "SELECT lpad((count(*) + 1)::text, 6, '0') FROM store_issue WHERE st_code = @p0", dto.ST_CODE).Rows(0)(0))
                    Execute(connection, tx, "INSERT INTO store_issue (sic_slno, si_no, st_code, mh_code, sic_deststcode, sic_destmhcode, sid_date, sic_issuedby, sic_recvdby, sic_maninno, sin_amount, sic_mark, sr_no, user_code) " &
                            "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)",
                            slno, siNo, dto.ST_CODE, dto.MultiHospitalCode, dto.SIC_DESTSTCODE, dto.SIC_DESTMHCODE, dto.SID_DATE.Date, dto.SIC_ISSUEDBY, dto.SIC_RECVDBY, dto.SIC_MANINNO,
                            CDec(dto.SIN_AMOUNT), dto.SIC_MARK, If(String.IsNullOrEmpty(reqSlno), Nothing, reqSlno), dto.UserCode)
                    For Each line As StoreIssueDetailDTO In dto.SIC_DETL
                        If line.SIN_QTY <= 0 Then Continue For
                        Dim batch() As Object = {dto.ST_CODE, line.IT_CODE, line.ITC_DOCTYPE, line.ITC_DOCNO, line.ITC_SLNO, line.SIN_QTY}
                        If Execute(connection, tx, "UPDATE stock SET itn_qty = itn_qty - @p5 WHERE st_code = @p0 AND it_code = @p1 AND itc_doctype = @p2 AND itc_docno = @p3 AND itc_slno = @p4 AND itn_qty >= @p5", batch) = 0 Then
                            Return "Stock not available for item " & line.IT_CODE & " batch " & line.ITC_BATCHNO
                        End If
                        If Not String.IsNullOrEmpty(reqSlno) AndAlso Execute(connection, tx, "UPDATE store_req_detail SET srn_supqty = srn_supqty + @p2 WHERE src_slno = @p0 AND it_code = @p1", reqSlno, line.IT_CODE, line.SIN_QTY) = 0 Then
                            Return "Item " & line.IT_CODE & " is not in the requisition"
                        End If
                        Execute(connection, tx, "INSERT INTO store_issue_detail (sic_slno, sin_order, it_code, itc_doctype, itc_docno, itc_slno, itd_docdt, itc_batchno, itd_expdate, sin_qty, itn_prate, itn_mrp, itn_originalmrp, itn_pack, itn_strip, itc_purtype, itc_mrptype, su_code, tx_code, pdn_barcode) " &
                                "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19)",
                                slno, CInt(line.SIN_ORDER), line.IT_CODE, line.ITC_DOCTYPE, line.ITC_DOCNO, line.ITC_SLNO, DateOrNull(line.ITD_DOCDT), If(line.ITC_BATCHNO, ""), DateOrNull(line.ITD_EXPDATE),
                                line.SIN_QTY, line.ITN_PRATE, line.ITN_MRP, line.ITN_ORIGINALMRP, line.ITN_PACK, line.ITN_STRIP, If(line.ITC_PURTYPE, ""), If(line.ITC_MRPTYPE, ""), line.SU_CODE, line.TX_CODE, If(line.PDN_BARCODE, ""))
                        If dto.SIC_MARK = "Y" Then MoveIntoStore(connection, tx, dto.ST_CODE, dto.SIC_DESTSTCODE, line.IT_CODE, line.ITC_DOCTYPE, line.ITC_DOCNO, line.ITC_SLNO, line.SIN_QTY)
                    Next
                    tx.Commit()
                    Return slno
                End Using
            End Using
        End Function

        ''' <summary>Adds the quantity to the batch in the store, copying the batch from the store it came from when the store has none of it.</summary>
        Private Sub MoveIntoStore(ByVal connection As NpgsqlConnection, ByVal tx As NpgsqlTransaction, ByVal fromStore As String, ByVal toStore As String, ByVal itemCode As String, ByVal docType As String, ByVal docNo As String, ByVal docSlno As String, ByVal qty As Decimal)
            Execute(connection, tx, "INSERT INTO stock SELECT @p1, it_code, itc_doctype, itc_docno, itc_slno, itd_docdt, itc_batchno, itd_expdate, @p6, itn_prate, itn_mrp, itn_originalmrp, itn_pack, itn_strip, itc_purtype, itc_mrptype, pdn_barcode, itc_manubarcode " &
                    "FROM stock WHERE st_code = @p0 AND it_code = @p2 AND itc_doctype = @p3 AND itc_docno = @p4 AND itc_slno = @p5 " &
                    "ON CONFLICT (st_code, it_code, itc_doctype, itc_docno, itc_slno) DO UPDATE SET itn_qty = stock.itn_qty + EXCLUDED.itn_qty", fromStore, toStore, itemCode, docType, docNo, docSlno, qty)
        End Sub

        ''' <summary>
        ''' Cancels an issue in one transaction: marks it cancelled with the reason, puts the quantities back
        ''' into the issuing store, takes them out of the receiving store when the issue was marked, and off
        ''' the requisition's supplied quantities. True when done, False when there is no such issue, or the
        ''' message that stopped it.
        ''' </summary>
        Public Function CancelIssuetoStore(ByVal issueSlno As String, ByVal storeCode As String, ByVal reqSlno As String, ByVal reason As String) As Object
            Using connection As NpgsqlConnection = Open()
                Using tx As NpgsqlTransaction = connection.BeginTransaction()
                    Dim issue As DataTable = Query(connection, tx, "SELECT sic_cancel, sic_mark, sic_deststcode, sr_no FROM store_issue WHERE sic_slno = @p0 AND st_code = @p1 FOR UPDATE", issueSlno, storeCode)
                    If issue.Rows.Count = 0 Then Return False
                    If CStr(issue.Rows(0)("sic_cancel")) = "Y" Then Return "Issue already cancelled"
                    Dim destStore As String = CStr(issue.Rows(0)("sic_deststcode"))
                    For Each line As DataRow In Query(connection, tx, "SELECT it_code, itc_doctype, itc_docno, itc_slno, itc_batchno, sin_qty FROM store_issue_detail WHERE sic_slno = @p0", issueSlno).Rows
                        Dim qty As Decimal = CDec(line("sin_qty"))
                        If CStr(issue.Rows(0)("sic_mark")) = "Y" AndAlso Execute(connection, tx, "UPDATE stock SET itn_qty = itn_qty - @p5 WHERE st_code = @p0 AND it_code = @p1 AND itc_doctype = @p2 AND itc_docno = @p3 AND itc_slno = @p4 AND itn_qty >= @p5",
                                                                             destStore, line("it_code"), line("itc_doctype"), line("itc_docno"), line("itc_slno"), qty) = 0 Then
                            Return "Stock of item " & CStr(line("it_code")) & " batch " & CStr(line("itc_batchno")) & " already used in the receiving store"
                        End If
                        Execute(connection, tx, "UPDATE stock SET itn_qty = itn_qty + @p5 WHERE st_code = @p0 AND it_code = @p1 AND itc_doctype = @p2 AND itc_docno = @p3 AND itc_slno = @p4",
                                storeCode, line("it_code"), line("itc_doctype"), line("itc_docno"), line("itc_slno"), qty)
                        If Not String.IsNullOrEmpty(reqSlno) Then
                            Execute(connection, tx, "UPDATE store_req_detail SET srn_supqty = srn_supqty - @p2 WHERE src_slno = @p0 AND it_code = @p1", reqSlno, line("it_code"), qty)
                        End If
                    Next
                    Execute(connection, tx, "UPDATE store_issue SET sic_cancel = 'Y', sic_cancelreason = @p1 WHERE sic_slno = @p0", issueSlno, reason)
                    tx.Commit()
                    Return True
                End Using
            End Using
        End Function

        Private Shared Function DateOrNull(ByVal value As Date) As Object
            If value = Date.MinValue Then Return Nothing
            Return value.Date
        End Function
    End Class
End Namespace
