' The item list of an entry: look-up, add, edit, remove, clear, and the checks of the entry row
Public Class ItemListTests

    <Fact>
    Public Sub BuildsTheListAsANurseWould()
        Using page As New PageSession()
            ' AddItem returns the message shown after the postback; an empty one means the row
            ' went in.
            Assert.Equal("", page.AddItem("salin", "Normal Saline 0.9% 500ml", "500", "slowly"))
            Assert.Equal("", page.AddItem("dextr", "Dextrose 5% 500ml", "250"))
            ' Rows joins each visible row's cells with |; the remarks sit in the fifth cell, and
            ' the fourth and last three are empty here.
            Assert.Equal({"1|Normal Saline 0.9% 500ml|500||slowly|||", "2|Dextrose 5% 500ml|250|||||"}, page.Rows("#tblItemEntry"))

            ' Edit takes index 1, the second row, into the footer; Add then replaces that row in
            ' place instead of appending.
            page.RowButton("#tblItemEntry", 1, "ListingimgEdit")
            Assert.Equal("Dextrose 5% 500ml", page.Value("[id$=txt_FooterItemDesc]"))
            Assert.Equal("250", page.Value("[id$=txt_FooterQty]"))
            page.Find("[id$=txt_FooterQty]").Clear()
            page.Find("[id$=txt_FooterQty]").SendKeys("750")
            page.Click("[id$=ImagebtnAdd]")
            Assert.Equal({"1|Normal Saline 0.9% 500ml|500||slowly|||", "2|Dextrose 5% 500ml|750|||||"}, page.Rows("#tblItemEntry"))

            ' After the first row is removed the other keeps number 2; rows are not renumbered.
            page.RowButton("#tblItemEntry", 0, "ListingimgDelete")
            Assert.Equal({"2|Dextrose 5% 500ml|750|||||"}, page.Rows("#tblItemEntry"))

            ' A blood item shows the double-verification box; Clear empties every footer field and
            ' hides it, leaving the list as it was.
            page.EnterItem("blood", "Packed Red Blood Cells 1 Unit", "1", "later")
            Assert.True(page.Find("[id$=chk_FooterVarify]").Displayed)
            page.Click("[id$=ImagebtnClear]")
            Assert.False(page.Find("[id$=chk_FooterVarify]").Displayed)
            Assert.Equal("", page.Value("[id$=txt_FooterItemDesc]"))
            Assert.Equal("", page.Value("[id$=hdn_FooterItemCode]"))
            Assert.Equal("", page.Value("[id$=txt_FooterQty]"))
            Assert.Equal("", page.Value("[id$=txt_FooterRemarks]"))
            Assert.Single(page.Rows("#tblItemEntry"))
            Assert.Empty(page.ScriptErrors())
        End Using
    End Sub

    <Fact>
    Public Sub RefusesWhatTheEntryRowMustNotAdd()
        Using page As New PageSession()
            Assert.Equal("Item cannot be blank", page.Click("[id$=ImagebtnAdd]"))
            page.Find("[id$=txt_FooterQty]").SendKeys("5")
            ' An empty footer, or a quantity alone, fails on the item first.
            Assert.Equal("Item cannot be blank", page.Click("[id$=ImagebtnAdd]"))

            page.Find("[id$=txt_FooterItemDesc]").SendKeys("Saline drip")
            ' Text typed without picking from the look-up is refused as an invalid item.
            Assert.Equal("Invalid Item", page.Click("[id$=ImagebtnAdd]"))

            page.EnterItem("salin", "Normal Saline 0.9% 500ml", "")
            Assert.Equal("Quantity cannot be blank", page.Click("[id$=ImagebtnAdd]"))

            Assert.Equal("", page.AddItem("salin", "Normal Saline 0.9% 500ml", "500"))
            ' The same item twice is refused even with another quantity.
            Assert.Equal("Item already added", page.AddItem("salin", "Normal Saline 0.9% 500ml", "100"))

            page.EnterItem("blood", "Packed Red Blood Cells 1 Unit", "1")
            Assert.True(page.Find("[id$=chk_FooterVarify]").Displayed)
            ' An item needing double verification is refused while its box is unchecked, and the
            ' box stays shown.
            Assert.Equal("Double verification required for selected item.", page.Click("[id$=ImagebtnAdd]"))
            Assert.True(page.Find("[id$=chk_FooterVarify]").Displayed)

            ' Of all these attempts, only the first saline line was stored.
            Assert.Equal({"1|Normal Saline 0.9% 500ml|500|||||"}, page.Rows("#tblItemEntry"))
        End Using
    End Sub

End Class
