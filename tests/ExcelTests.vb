Imports NPOI.SS.UserModel

Public Class ExcelTests

    Private Shared Function temp(ByVal name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "upcgen-tests")
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function

    Private Shared Sub chooseEAN13()
        ' Gives answer the reply for the frmChooseType that importcodes shows: EAN13 selected,
        ' then OK, without which importcodes adds nothing.
        answer(Sub(dialog)
                   Dim choose As frmChooseType = dialog
                   choose.lstChoose.SelectedItem = "EAN13"
                   choose.OK_Button.PerformClick()
               End Sub)
    End Sub

    <Theory>
    <InlineData("list.xlsx")>
    <InlineData("list.xls")>
    Public Sub An_exported_list_imports_again_with_the_same_codes(ByVal name As String)
        Dim f As frmMain = fresh()
        create(f, "EAN13", "4006381333931")
        create(f, "EAN13", "0012345678905")
        f.txtsupp.Text = "12"
        create(f, "EAN13", "9780306406157")
        ' Workbooks.Add makes an .xlsx book, so for list.xls SaveAs copies every cell into a new
        ' .xls book before writing.
        f.exportexcel(temp(name))
        Using file As New IO.FileStream(temp(name), IO.FileMode.Open, IO.FileAccess.Read)
            Dim sheet As ISheet = WorkbookFactory.Create(file).GetSheetAt(0)
            ' Cells counts rows from 1 and NPOI from 0, so row 1 here is the second entry, kept as
            ' text with its leading zeros.
            Assert.Equal("0012345678905", sheet.GetRow(1).GetCell(0).StringCellValue)
            Assert.Equal("EAN13", sheet.GetRow(2).GetCell(1).StringCellValue)
            ' The third entry took txtsupp's 12 because EAN13 takes a supplement; the quantity is
            ' written as a number.
            Assert.Equal("12", sheet.GetRow(2).GetCell(2).StringCellValue)
            Assert.Equal(1, sheet.GetRow(2).GetCell(3).NumericCellValue)
        End Using
        f.mnew.PerformClick()
        chooseEAN13()
        f.openlist(temp(name))
        ' txtxlcol is empty, so Val gives 0 and Math.Max makes it column 1; reading stops at the
        ' empty fourth row.
        Assert.Equal({"4006381333931", "0012345678905", "9780306406157"}, f.UPClist)
    End Sub

    <Fact>
    Public Sub A_workbook_with_a_header_row_imports_its_codes_below_it()
        Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim sheet As ISheet = book.CreateSheet("Codes")
        sheet.CreateRow(0).CreateCell(1).SetCellValue("Code")
        Dim codes() As String = {"4006381333931", "9780306406157", "5012345678900", "4012345678901"}
        Dim i As Integer
        For i = 0 To 3
            sheet.CreateRow(i + 1).CreateCell(1).SetCellValue(codes(i))
        Next
        Using file As New IO.FileStream(temp("made.xlsx"), IO.FileMode.Create, IO.FileAccess.Write)
            book.Write(file)
        End Using
        Dim f As frmMain = fresh()
        f.chkxlHead.Checked = True
        ' Row 1 holds the header, so reading starts at row 2 of column 2 and stops at row 6, the
        ' first with no cell.
        f.txtxlcol.Text = "2"
        chooseEAN13()
        f.openlist(temp("made.xlsx"))
        Assert.Equal(codes, f.UPClist)
    End Sub

    <Fact>
    Public Sub The_hidden_Word_mail_merge_runs_to_its_end_on_the_stand_in()
        fresh()
        Dim options As New Print_Options
        raise(options, "butWord_Click")
    End Sub
End Class
