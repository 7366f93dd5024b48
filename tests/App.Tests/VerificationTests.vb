' Double verification of an item by a second user
Public Class VerificationTests

    ''' <summary>
    ''' Each field is cleared first because SendKeys appends to existing text, so repeated calls on
    ''' one page don't mix inputs.
    ''' </summary>
    Private Function Verify(page As PageSession, userId As String, password As String) As String
        page.Find("#txtUserId").Clear()
        page.Find("#txtUserId").SendKeys(userId)
        page.Find("#txtPassword").Clear()
        page.Find("#txtPassword").SendKeys(password)
        Return page.Post(Sub() page.DialogButton("OK").Click())
    End Function

    <Fact>
    Public Sub ASecondUserVerifiesTheItemAndTheSaveKeepsWhoDidIt()
        Using page As New PageSession()
            page.EnterItem("blood", "Packed Red Blood Cells 1 Unit", "1")
            ' The selector matches any element whose id ends with chk_FooterVarify.
            page.Find("[id$=chk_FooterVarify]").Click()
            Assert.True(page.Find("#divUserSelection").Displayed)
            ' Here nurse2 verifies; in the refusal test nurse1 is the signed-in user.
            Assert.Equal("User is Authentic, Double verification Completed", Verify(page, "nurse2", "nurse2"))
            Assert.False(page.Find("#divUserSelection").Displayed)
            Assert.True(page.Find("[id$=chk_FooterVarify]").Selected)

            ' Adding returns no message, and the new row carries the ticked verification box.
            Assert.Equal("", page.Click("[id$=ImagebtnAdd]"))
            ' The row holds serial 1, the name, the quantity, then empty fields.
            Assert.Equal({"1|Packed Red Blood Cells 1 Unit|1|||||"}, page.Rows("#tblItemEntry"))
            Assert.True(page.Find("#tblItemEntry [id*=chkVarify]").Selected)
            ' Removing another row keeps the verification
            page.AddItem("salin", "Normal Saline 0.9% 500ml", "500")
            page.RowButton("#tblItemEntry", 1, "ListingimgDelete")

            page.SetTime("#txt_StartTime", "16/12/2026 08:00:00 AM")
            page.SetTime("#txt_EndTime", "16/12/2026 09:00:00 AM")
            ' The save must still record the verification for the remaining blood item.
            Assert.Equal("Data Saved", page.Click("#btSave"))
        End Using

        ' The database is read only after the page session has been disposed, once the save has
        ' completed.
        Using conn As New Npgsql.NpgsqlConnection(PageSession.Database)
            conn.Open()
            ' Only items of the newest record by max itn_slno are read, and the third column is
            ' true only for a verification time within the last five minutes, so an older run
            ' cannot satisfy it.
            Dim cmd As New Npgsql.NpgsqlCommand("SELECT itc_doubleverified, itc_doubleverifyuscode, itd_doubleverifytime > now() - interval '5 minutes'" &
                " FROM infusion_transfusion_items WHERE itn_slno = (SELECT max(itn_slno) FROM infusion_transfusion)", conn)
            Using reader = cmd.ExecuteReader()
                ' Only the first row is read; after the deletion one item is left.
                Assert.True(reader.Read())
                Assert.Equal("Y", reader.GetString(0))
                ' The stored verifier is N002, not the signed-in user.
                Assert.Equal("N002", reader.GetString(1))
                Assert.True(reader.GetBoolean(2))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub RefusesAnEmptyUserTheSignedInUserAndAWrongPassword()
        Using page As New PageSession()
            page.EnterItem("blood", "Packed Red Blood Cells 1 Unit", "1")
            page.Find("[id$=chk_FooterVarify]").Click()
            ' Refusals come in this order: empty user, the signed-in user, then a wrong password
            ' for another user.
            Assert.Equal("Enter User", Verify(page, "", ""))
            Assert.Equal("Loged In User cannot Authenticate", Verify(page, "nurse1", "nurse1"))
            Assert.Equal("Invalid userid and password combination", Verify(page, "nurse2", "nurse1"))
            ' The dialog stays open after every refusal.
            Assert.True(page.Find("#divUserSelection").Displayed)
            page.DialogButton("Cancel").Click()
            ' Cancelling leaves the box unticked, so adding the item is then refused.
            Assert.False(page.Find("[id$=chk_FooterVarify]").Selected)
            Assert.Equal("Double verification required for selected item.", page.Click("[id$=ImagebtnAdd]"))
        End Using
    End Sub

End Class
