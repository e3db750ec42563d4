Imports System.IO
Imports System.Windows.Forms
Imports VoiceCallManager
Imports Xunit

<Collection("database")>
Public Class ContactTests
    <Fact>
    Public Sub AContactIsAddedEditedAndDeletedWithTheCaptionsKept()
        OpenMain()
        ' The group starts at 0 so that the recount after saving can be seen as 1.
        Exec("insert into groupmaster values('Sales',0)")
        Dim f As New frmContact With {.MdiParent = ObjMDI}
        f.Show()
        f.addtool1.PerformClick()
        f.txtfname.Text = "Ann" : f.txtlname.Text = "Lee" : f.txtmobile.Text = "9876543210" : f.cmbgroup.Text = "Sales"
        f.savetool1.PerformClick()
        Assert.Equal({"Ann|Lee|9876543210|Sales|True"}, Rows("select * from contactmaster"))
        ' The count in the caption disappears once the only contact is saved as inactive.
        Assert.Equal("Contacts (1)", ObjMDI.cmdcontact.Text)
        Assert.Equal({"1"}, Rows("select noofcontact from groupmaster"))
        ' Edit and delete both act on the selected list item.
        f.lsvcontact.Items(0).Selected = True
        f.edittool1.PerformClick()
        f.txtmobile.Text = "9876500000" : f.chkactive.Checked = False
        f.savetool1.PerformClick()
        Assert.Equal({"Ann|Lee|9876500000|Sales|False"}, Rows("select * from contactmaster"))
        Assert.Equal("Contacts", ObjMDI.cmdcontact.Text)
        f.lsvcontact.Items(0).Selected = True
        ' Answering returns exactly one "Delete" text, and the row is gone afterwards.
        Assert.Equal({"Delete"}, Answering(Sub() f.deletetool1.PerformClick()))
        Assert.Empty(Rows("select * from contactmaster"))
        f.Close()
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub ContactsImportFromCsvAndXlsxAndExportReadsBack()
        Dim dir As String = OpenMain()
        ' The third line has a fourth field, which the import drops.
        File.WriteAllLines(Path.Combine(dir, "in.csv"), {"First Name,Last Name,Mobile No", "Ann,Lee,111", "Bob,Ray,222,extra"})
        ' The form is never shown; TransferFile works on it unshown, and Using disposes it.
        Using g As New frmGroup
            ' The round trip imports the CSV with an empty group and exports every contact to a
            ' workbook with Nothing as the group. It then empties the table and re-imports the
            ' workbook into Sales.
            g.TransferFile(Path.Combine(dir, "in.csv"), "", True)
            g.TransferFile(Path.Combine(dir, "out.xlsx"), Nothing, False)
            Exec("delete from contactmaster")
            g.TransferFile(Path.Combine(dir, "out.xlsx"), "Sales", True)
        End Using
        Assert.Equal({"Ann|Lee|111|Sales|True", "Bob|Ray|222|Sales|True"}, Rows("select * from contactmaster order by firstname"))
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub GroupImportStopsAtAShortLineAndExportsTheGroupAndDeleteKeepsContacts()
        Dim dir As String = OpenMain()
        Exec("insert into groupmaster values('Sales',0)")
        Exec("insert into contactmaster values('Zed','','999','Other',True)")
        ' "Bob,222" has only two fields, so the import stops there: Cy is never read and Answering
        ' gets one message.
        File.WriteAllLines(Path.Combine(dir, "in.txt"), {"First Name,Last Name,Mobile No", "Ann,Lee,111", "Bob,222", "Cy,Li,333"})
        Dim g As New frmGroup With {.MdiParent = ObjMDI}
        g.Show()
        Assert.Single(Answering(Sub() g.TransferFile(Path.Combine(dir, "in.txt"), "Sales", True)))
        ' A shared recount makes Sales show 1, the one contact imported before the stop.
        frmGroup.CountContacts()
        Assert.Equal({"Sales|1"}, Rows("select * from groupmaster"))
        ' Exporting group Sales writes the header and only that group's contact, not the contact
        ' in Other.
        g.TransferFile(Path.Combine(dir, "out.csv"), "Sales", False)
        Assert.Equal({"First Name,Last Name,Mobile No", "Ann,Lee,111"}, File.ReadAllLines(Path.Combine(dir, "out.csv")))
        g.RefreshForm()
        Answering(Sub() g.deletetool1.PerformClick())
        Assert.Empty(Rows("select * from groupmaster"))
        ' Either form of the first row, "Ann|" or "Ann||", passes. This checks only that deleting
        ' the group cleared its contacts' group and kept the contacts.
        Assert.Equal({"Ann||", "Zed|Other"}, Rows("select firstname,groupname from contactmaster order by firstname").Select(Function(r) If(r = "Ann|", "Ann||", r)))
        g.Close()
        ObjMDI.Hide()
    End Sub
End Class
