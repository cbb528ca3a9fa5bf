' Moving an appointment, and its visit, to another token.
Public Class ChangeTokenTests
    ''' <summary>
    ''' Books nothing itself: signs in as admin and asks the page method to move the appointment
    ''' that AddAppointment(n) booked from curToken to token. It sends the same doctor DR1, session
    ''' S1, clinic H01, date Today, patient Pn, visit Vn and booking n, and returns the method's
    ''' answer string.
    ''' </summary>
    Private Shared Function ChangeToken(n As Integer, token As Integer, curToken As Integer) As String
        Return Site.SignedIn("admin").CallMethod("ChangeToken", New Dictionary(Of String, String) From {
            {"token", token.ToString()}, {"docdate", Site.Today}, {"docode", "DR1"}, {"sessioncode", "S1"}, {"mhcode", "H01"},
            {"ptno", "P" & n}, {"bkslno", n.ToString()}, {"vistslno", "V" & n}, {"curtoken", curToken.ToString()}})
    End Function

    <Fact>
    Public Sub MovesTheAppointmentAndItsVisit()
        Site.AddAppointment(201)
        ' curToken is 201 because AddAppointment books appointment n on token n; "Y" means the
        ' move was saved.
        Assert.Equal("Y", ChangeToken(201, 40, 201))
        Assert.Equal(40, Site.Query("SELECT token FROM appointment WHERE bk_slno = 201"))
        ' The visit row carries its own token copy, and the move must update it too.
        Assert.Equal(40, Site.Query("SELECT token FROM visit WHERE vsc_slno = 'V201'"))
    End Sub

    ''' <summary>
    ''' Each case takes token 41 for the same clinic, doctor, date and session, either with a block
    ''' row or with another appointment 1203, so the move answers "NA".
    ''' </summary>
    <Theory>
    <InlineData(202, "INSERT INTO token_block VALUES ('H01', 'DR1', CURRENT_DATE, 'S1', 41)")>
    <InlineData(203, "INSERT INTO appointment VALUES (1203, 'H01', 'DR1', 'P1203', CURRENT_DATE, 'S1', 41)")>
    Public Sub TakenTokenIsNotAvailable(n As Integer, setup As String)
        Site.AddAppointment(n)
        Site.Query(setup)
        Try
            Assert.Equal("NA", ChangeToken(n, 41, n))
            ' The token is still n (202 or 203), so nothing was moved.
            Assert.Equal(n, Site.Query("SELECT token FROM appointment WHERE bk_slno = @p0", CLng(n)))
        Finally
            ' Removes the rows that took token 41 even if an assertion failed, so later tests that
            ' share this database find the token free again.
            Site.Query("DELETE FROM token_block WHERE token = 41; DELETE FROM appointment WHERE bk_slno = 1203")
        End Try
    End Sub

    <Fact>
    Public Sub AppointmentNotOnTheCurrentTokenIsNotSaved()
        Site.AddAppointment(204)
        ' The caller claims token 7 but the appointment is on token 204, so the answer is "N" and
        ' the row keeps 204.
        Assert.Equal("N", ChangeToken(204, 42, 7))
        Assert.Equal(204, Site.Query("SELECT token FROM appointment WHERE bk_slno = 204"))
    End Sub
End Class
