Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>The store and item lookups of PharmacyStoreAjaxRequest.aspx; the columns are named as the page script reads them.</summary>
    Partial Public Class PharmacyStoreBLL

        ''' <summary>The hospital's stores whose name holds the word (case-insensitive), those starting with it first, without the given store.</summary>
        Public Function GetStores(ByVal word As String, ByVal hospitalCode As String, ByVal exceptStore As String) As DataTable
            Return Query("SELECT st_code AS ""code"", psc_desc AS ""desc"", psc_desc || ' (' || st_code || ')' AS ""stock"" FROM ps_store " &
                         "WHERE mh_code = @p1 AND st_code <> @p2 AND strpos(upper(psc_desc), upper(@p0)) > 0 ORDER BY strpos(upper(psc_desc), upper(@p0)) <> 1, psc_desc",
                         If(word, ""), hospitalCode, If(exceptStore, ""))
        End Function

        ''' <summary>The store's batches in stock of the items whose name holds the word (case-insensitive), those starting with it first, earliest expiry first.</summary>
        Public Function GetItemBatchesInStock(ByVal word As String, ByVal storeCode As String) As DataTable
            Return Query("SELECT s.it_code AS ""code"", i.itc_desc AS ""desc"", s.itc_batchno AS ""batchdesc"", coalesce(to_char(s.itd_expdate, 'DD/MM/YYYY'), '') AS ""expdate"", " &
                         "  s.itn_qty AS ""stock"", s.itn_prate AS ""rate"", s.itn_mrp AS ""mrp"", s.itn_prate AS ""ITN_LPRATE"", s.itn_mrp AS ""ITN_MRP"", s.itn_originalmrp AS ""ITN_ORIGINALMRP"", " &
                         "  s.itn_qty AS ""ITN_QTY"", s.itn_pack AS ""ITN_PACK"", s.itn_strip AS ""ITN_STRIP"", i.su_code AS ""SU_CODE"", i.tx_code AS ""TX_CODE"", i.txn_salper AS ""TXN_SALPER"", " &
                         "  s.itc_doctype AS ""ITC_DOCTYPE"", s.itc_docno AS ""ITC_DOCNO"", to_char(s.itd_docdt, 'DD/MM/YYYY') AS ""ITD_DOCDT"", s.itc_slno AS ""ITC_SLNO"", s.itc_purtype AS ""ITC_PURTYPE"", " &
                         "  s.itc_mrptype AS ""ITC_MRPTYPE"", s.pdn_barcode AS ""PDN_BARCODE"", i.mcc_batchrqd AS ""MCC_BATCHRQD"", i.mcc_stockable AS ""MCC_STOCKABLE"" " &
                         "FROM stock s JOIN item i ON i.it_code = s.it_code WHERE s.st_code = @p1 AND s.itn_qty > 0 AND strpos(upper(i.itc_desc), upper(@p0)) > 0 " &
                         "ORDER BY strpos(upper(i.itc_desc), upper(@p0)) <> 1, i.itc_desc, s.itd_expdate NULLS LAST, s.itc_docno, s.itc_slno", If(word, ""), storeCode)
        End Function
    End Class
End Namespace
