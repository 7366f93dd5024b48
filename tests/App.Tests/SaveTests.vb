' Saving a new entry
Public Class SaveTests

    <Fact>
    Public Sub SavesTheEntryAndListsItWithThePreviousOnes()
        ' Appending the current tick count makes the remark differ on every run, so the history
        ' row checked later can only match the entry saved here.
        Dim remarks As String = "run slowly " & Date.Now.Ticks
        Using page As New PageSession()
            ' The expected history row lists both items as "name - quantity", comma separated, in
            ' the order they are entered here.
            page.AddItem("salin", "Normal Saline 0.9% 500ml", "500", remarks)
            page.EnterItem("dextr", "Dextrose 5% 500ml", "250")
            page.SetTime("#txt_StartTime", "16/12/2026 10:00:00 AM")
            page.SetTime("#txt_EndTime", "16/12/2026 01:30:00 PM")
            ' Picking the doctor from a typed fragment is expected to also fill the hidden code
            ' field.
            page.Pick("#txt_doc", "meer", "Meera Nair")
            Assert.Equal("D002", page.Value("#hdnDoCode"))

            ' Saving is triggered with Alt+S from the doctor field rather than the save button;
            ' afterwards the item table and both time fields must be empty.
            Assert.Equal("Data Saved", page.Post(Sub() page.Find("#txt_doc").SendKeys(Keys.Alt & "s")))
            Assert.Empty(page.Rows("#tblItemEntry"))
            Assert.Equal("", page.Value("#txt_StartTime"))
            Assert.Equal("", page.Value("#txt_EndTime"))

            page.Find("#ViewButton").Click()
            Assert.True(page.Find("#ListHistory").Displayed)
            ' Fields are pipe separated: serial 1, today's date as dd/MM/yyyy in the invariant
            ' culture, the items, the remark, the doctor with a "Dr. " prefix, start, end, the
            ' user nurse1, then two empty fields.
            Assert.Equal("1|" & Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) &
                         "|Normal Saline 0.9% 500ml - 500, Dextrose 5% 500ml - 250|" & remarks &
                         "|Dr. Meera Nair|16/12/2026 10:00:00 AM|16/12/2026 01:30:00 PM|nurse1||", page.Rows("#tblHistory").First())
            Assert.Empty(page.ScriptErrors())
        End Using
    End Sub

    <Fact>
    Public Sub RefusesAnIncompleteEntry()
        Using page As New PageSession()
            ' Each refusal names the first missing part, so the checks fill the entry in that
            ' order: item, start, end, time order, doctor.
            Assert.Equal("Item cannot be blank", page.Click("#btSave"))
            page.AddItem("salin", "Normal Saline 0.9% 500ml", "500")
            Assert.Equal("Please Select Start Time", page.Click("#btSave"))
            page.SetTime("#txt_StartTime", "16/12/2026 10:00:00 AM")
            Assert.Equal("Please Select End Time", page.Click("#btSave"))
            ' An end one minute before the start, 09:59 against 10:00, must be refused.
            page.SetTime("#txt_EndTime", "16/12/2026 09:59:00 AM")
            Assert.Equal("End Date Cannot be Less Than Start Date", page.Click("#btSave"))
            page.SetTime("#txt_EndTime", "16/12/2026 11:00:00 AM")
            page.Find("#txt_doc").Clear()
            ' A name typed without picking it is refused even though the field is not empty.
            page.Find("#txt_doc").SendKeys("Dr. Somebody")
            Assert.Equal("Please Enter Doctor Name", page.Click("#btSave"))
            ' After every refusal, the one added item is still in the table.
            Assert.Single(page.Rows("#tblItemEntry"))
        End Using
    End Sub

End Class
