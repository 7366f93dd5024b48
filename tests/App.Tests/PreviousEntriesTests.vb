' Previous entries: view, edit and save the change, cancel, back and clear
Public Class PreviousEntriesTests

    ' Saves an entry of two items and shows the previous entries, the new one first
    Private Sub SaveEntry(page As PageSession, remarks As String)
        ' The remarks go on the first line, so the history row can be found by them.
        page.AddItem("salin", "Normal Saline 0.9% 500ml", "500", remarks)
        page.AddItem("dextr", "Dextrose 5% 500ml", "250")
        page.SetTime("#txt_StartTime", "16/12/2026 10:00:00 AM")
        page.SetTime("#txt_EndTime", "16/12/2026 11:00:00 AM")
        ' A new entry saves with Data Saved; an edited one saves with Data Updated.
        Assert.Equal("Data Saved", page.Click("#btSave"))
        page.Find("#ViewButton").Click()
        ' The history lists newest first, so the entry just saved is the first row.
        Assert.Contains(remarks, page.Rows("#tblHistory").First())
    End Sub

    <Fact>
    Public Sub EditsASavedEntryAndListsTheChange()
        ' Ticks make the remarks unique, so rows of earlier runs in the same database don't match.
        Dim remarks As String = "to edit " & Date.Now.Ticks
        Using page As New PageSession()
            SaveEntry(page, remarks)
            ' Viewing the history hides the entry area; Back shows it again and hides the history.
            Assert.False(page.Find("#divEntry").Displayed)
            page.Find("#btnBack").Click()
            Assert.True(page.Find("#divEntry").Displayed)
            Assert.False(page.Find("#ListHistory").Displayed)

            page.Find("#ViewButton").Click()
            page.RowButton("#tblHistory", 0, "ListingimgEdit")
            ' E marks that the page now edits the saved entry.
            Assert.Equal("E", page.Value("#hdnPageState"))
            Assert.Equal("16/12/2026 10:00:00 AM", page.Value("#txt_StartTime"))
            Assert.Equal("16/12/2026 11:00:00 AM", page.Value("#txt_EndTime"))
            Assert.Equal("Anil Kumar", page.Value("#txt_doc"))
            ' The lines return in their stored order, with the remarks on the first.
            Assert.Equal({"1|Normal Saline 0.9% 500ml|500||" & remarks & "|||", "2|Dextrose 5% 500ml|250|||||"}, page.Rows("#tblItemEntry"))

            ' Clear drops the edit
            page.Find("#ViewButton").Click()
            page.Click("#btnClearBack")
            ' Clear from the history drops the edit: the page is back to a new entry with an empty
            ' list.
            Assert.Equal("I", page.Value("#hdnPageState"))
            Assert.Empty(page.Rows("#tblItemEntry"))

            page.Find("#ViewButton").Click()
            page.RowButton("#tblHistory", 0, "ListingimgEdit")
            ' The second line goes to 300, the first is removed and a new one added, so the save
            ' changes, drops and adds one line each.
            page.RowButton("#tblItemEntry", 1, "ListingimgEdit")
            page.Find("[id$=txt_FooterQty]").Clear()
            page.Find("[id$=txt_FooterQty]").SendKeys("300")
            page.Click("[id$=ImagebtnAdd]")
            page.RowButton("#tblItemEntry", 0, "ListingimgDelete")
            page.AddItem("ringer", "Ringer Lactate 500ml", "100")
            page.SetTime("#txt_EndTime", "16/12/2026 12:00:00 PM")
            Assert.Equal("Data Updated", page.Click("#btSave"))

            page.Find("#ViewButton").Click()
            Dim row As String = page.Rows("#tblHistory").First()
            ' Only lines in force are listed, in line order; the removed saline and its remarks
            ' are gone.
            Assert.Contains("|Dextrose 5% 500ml - 300, Ringer Lactate 500ml - 100|", row)
            Assert.Contains("|16/12/2026 10:00:00 AM|16/12/2026 12:00:00 PM|", row)
            Assert.DoesNotContain(remarks, row)
            Assert.Empty(page.ScriptErrors())
        End Using

        ' A change of the time alone, on a page opened afresh
        Using page As New PageSession()
            page.Find("#ViewButton").Click()
            page.RowButton("#tblHistory", 0, "ListingimgEdit")
            ' The hour of 1 PM is written 01 in this 12-hour format.
            page.SetTime("#txt_EndTime", "16/12/2026 01:00:00 PM")
            Assert.Equal("Data Updated", page.Click("#btSave"))
            page.Find("#ViewButton").Click()
            Assert.Contains("|16/12/2026 10:00:00 AM|16/12/2026 01:00:00 PM|", page.Rows("#tblHistory").First())
        End Using
    End Sub

    <Fact>
    Public Sub CancelsAnEntryOnYesAndKeepsItOnNo()
        Dim remarks As String = "to cancel " & Date.Now.Ticks
        Using page As New PageSession()
            SaveEntry(page, remarks)
            page.RowButton("#tblHistory", 0, "ListingimgDelete")
            ' The dialog names the entry's items before anything is posted.
            Assert.Equal("Are you sure to cancel item(s) Normal Saline 0.9% 500ml, Dextrose 5% 500ml... ?", page.Find("#divMsgBox").Text)
            ' No keeps the history open with the entry still in it.
            page.DialogButton("No").Click()
            Assert.True(page.Find("#ListHistory").Displayed)
            Assert.Contains(remarks, page.Rows("#tblHistory").First())

            page.RowButton("#tblHistory", 0, "ListingimgDelete")
            ' Yes posts the cancel; the entry leaves the history, which stays open.
            Assert.Equal("Entry Cancelled", page.Post(Sub() page.DialogButton("Yes").Click()))
            Assert.True(page.Find("#ListHistory").Displayed)
            Assert.DoesNotContain(page.Rows("#tblHistory"), Function(r) r.Contains(remarks))
        End Using
    End Sub

End Class
