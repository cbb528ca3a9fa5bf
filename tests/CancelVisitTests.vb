' Cancelling an appointment's visit, and each refusal that CancelVisit can give.
Public Class CancelVisitTests
    <Fact>
    Public Sub CancelsEveryReceiptRowTheVisitAndLogsIt()
        ' The extra row RC101B shares rpc_slno R101, so the count of 2 below shows that the cancel
        ' covers every receipt row, not just one.
        Site.AddAppointment(101)
        Site.Query("INSERT INTO op_receipt (rpc_code, rpc_slno, vsc_slno, pt_no, rpd_date, do_code, net_amount) VALUES ('RC101B', 'R101', 'V101', 'P101', CURRENT_DATE, 'DR1', 50)")
        Dim answer As String = Site.SignedIn("admin").CallMethod("CancelVisit", New With {.BkSlno = "101", .Reason = "Patient request", .AuthorityCode = "A1"})
        Assert.Equal("Visit cancelled successfully.", answer)
        ' Both remarks must carry the reason, user_remark the signed-in user's code U1, and
        ' rpc_ent 'V'.
        Assert.Equal(2L, Site.Query("SELECT COUNT(*) FROM op_receipt WHERE rpc_slno = 'R101' AND cancelled = 'Y' AND can_remark = 'Patient request' AND user_remark = 'U1' AND rpc_ent = 'V'"))
        Assert.Equal("Y", Site.Query("SELECT cancelled FROM visit WHERE vsc_slnouniq = 'VU101'"))
        ' concat_ws joins the fields with single spaces, so the doubled spaces belong to the
        ' before and after values themselves.
        Assert.Equal("OP101 Net  150 Net  150.00 U1 A1 H01 WEBMODULE",
                     Site.Query("SELECT concat_ws(' ', apc_docno, apc_before, apc_after, us_code, da_code, apc_mhcode, apc_modulefrom) FROM applog WHERE pt_no = 'P101' AND apc_action = 'C' AND apc_reason = 'Patient request'"))
    End Sub

    ''' <summary>
    ''' Each case seeds appointment n, adds one blocking condition and expects the exact refusal; in
    ''' case 105 only the uncollected bills B105 and B106 are listed, not B107.
    ''' </summary>
    <Theory>
    <InlineData(102, "INSERT INTO op_day_close VALUES ('U1', CURRENT_DATE - 1, CURRENT_DATE)", "Cancellation not possible. Day close is done")>
    <InlineData(103, "UPDATE visit SET cross_consultation = 'Y' WHERE vsc_slno = 'V103'", "Visit cannot cancel.")>
    <InlineData(104, "UPDATE visit SET trans_do_code = 'DR3' WHERE vsc_slno = 'V104'", "Visit cannot cancel.")>
    <InlineData(105, "INSERT INTO op_bill VALUES ('B105', 'VU105', 'DR1', 'N'), ('B106', 'VU105', 'DR1', 'N'), ('B107', 'VU105', 'DR1', 'Y')", "Cannot cancel visit,B105,B106 yet not collected.")>
    <InlineData(106, "UPDATE visit SET vsc_fees = 'Y', do_code = 'DR3' WHERE vsc_slno = 'V106'", "Cannot cancel visit")>
    <InlineData(107, "UPDATE visit SET cancelled = 'Y' WHERE vsc_slno = 'V107'", "Visit not found or already cancelled.")>
    Public Sub RefusesAndChangesNothing(n As Integer, setup As String, refusal As String)
        Site.AddAppointment(n)
        Site.Query(setup)
        Try
            Assert.Equal(refusal, Site.SignedIn("admin").CallMethod("CancelVisit", New With {.BkSlno = n.ToString(), .Reason = "Patient request", .AuthorityCode = "A1"}))
            ' 'RC' || @p0 builds the receipt code, e.g. RC102, which must still be 'N' after the
            ' refusal.
            Assert.Equal("N", Site.Query("SELECT cancelled FROM op_receipt WHERE rpc_code = 'RC' || @p0", n))
        Finally
            ' Case 102 adds a day close covering today that would otherwise refuse the cancels of
            ' later cases.
            Site.Query("DELETE FROM op_day_close")
        End Try
    End Sub
End Class
