' The entry page opens for the sample patient of src/App_Data/schema.sql
Public Class PatientHeaderTests

    <Fact>
    Public Sub OpensWithThePatientsHeaderAndAnEmptyEntry()
        Using page As New PageSession()
            Assert.Equal("P0001", page.Find("#divLbl_pId").Text)
            ' The line holds name, gender and age; the age changes daily, so the next check
            ' matches only its shape, such as 45Y 2M 3D.
            Assert.StartsWith("John Mathew, M/ ", page.Find("#divLbl_PatientName").Text)
            Assert.Matches("\d+Y \d+M \d+D$", page.Find("#divLbl_PatientName").Text)
            Assert.Equal("Dr. Anil Kumar", page.Find("#div_Doctor").Text)
            Assert.Equal("IP0001", page.Find("#divLbl_IpNo").Text)
            ' The admission time shows day-first with a 12-hour clock.
            Assert.Equal("01/12/2026 09:30:00 AM", page.Find("#divLbl_AdmitDate").Text)
            Assert.Equal("NS 1 - First Floor", page.Find("#divLbl_NursingStation").Text)
            Assert.Equal("Private", page.Find("#div_RoomType").Text)
            Assert.Equal("Room 101", page.Find("#Div_Room").Text)
            Assert.Equal("B1", page.Find("#divLbl_BedNo").Text)
            ' The doctor box and its hidden code start with the admitting doctor D001.
            Assert.Equal("Anil Kumar", page.Value("#txt_doc"))
            Assert.Equal("D001", page.Value("#hdnDoCode"))
            Assert.Empty(page.Rows("#tblItemEntry"))
            Assert.True(page.Find("[id$=txt_FooterItemDesc]").Displayed)
            Assert.True(page.Find("#btSave").Displayed)
            Assert.True(page.Find("#ViewButton").Displayed)

            ' 48 hours back (the sample setting) from now, or the admission where that is later
            Dim admitted As New Date(2026, 12, 1, 9, 30, 0)
            ' Under 48 hours since admission the admission itself is expected, else now less 47
            ' hours: on 2026-12-05 09:00 that is 2026-12-03 10:00. Only the date is compared.
            Dim earliest As Date = If((Date.Now - admitted).TotalHours < 48, admitted, Date.Now.AddHours(-47))
            ' The hidden field holds the date month-first, unlike the day-first texts on the page.
            Assert.Equal(earliest.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture), page.Value("#hidMinStartDate"))
            Assert.Empty(page.ScriptErrors())
        End Using
    End Sub

    <Fact>
    Public Sub ShowsANameWithAngleBracketsAsText()
        Using conn As New Npgsql.NpgsqlConnection(PageSession.Database)
            conn.Open()
            ' ON CONFLICT DO NOTHING lets the test run again on the same database.
            Call New Npgsql.NpgsqlCommand("INSERT INTO patients VALUES ('P0002', 'Baby <Twin 1> of Meena', 'F', '2026-12-01') ON CONFLICT DO NOTHING;" &
                " INSERT INTO admissions VALUES ('IP0002', 'P0002', 'D002', '2026-12-01 10:00:00', 'R101', 'B2') ON CONFLICT DO NOTHING", conn).ExecuteNonQuery()
        End Using
        Using page As New PageSession(path:="/NS/InfusionTransfustion.aspx?Pt_No=P0002&IpNo=IP0002&DoCode=D002&AdmitDate=01/12/2026")
            ' The brackets come back as text, so the name was not taken as markup.
            Assert.StartsWith("Baby <Twin 1> of Meena, F/ ", page.Find("#divLbl_PatientName").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LoadsThePageAfreshForThePatientWhenAPostbackFails()
        Using page As New PageSession()
            ' The broken view state makes the next postback fail on the server; the window flag
            ' vanishes only when a new document loads.
            page.Js("window.notReloaded = true; $('#__VIEWSTATE').val('broken');")
            page.Find("[id$=ImagebtnAdd]").Click()
            page.WaitUntil(Function() page.Js("return window.notReloaded;") Is Nothing)
            ' The page is reloaded at its first address, for the same patient.
            Assert.Equal(PageSession.Site & PageSession.PagePath, page.Driver.Url)
            Assert.Equal("01/12/2026 09:30:00 AM", page.Find("#divLbl_AdmitDate").Text)
        End Using
    End Sub

End Class
