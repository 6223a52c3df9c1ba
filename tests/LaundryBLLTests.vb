Imports System.IO
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain

'The rules of LaundryBLL, each test on a new database of its own (the schema's seed: HO 1 has one approved return of 2 Towels)
Public Class LaundryBLLTests
    Private ReadOnly BLL As New LaundryBLL

    ''' <summary>
    ''' xUnit builds a new instance per test, and each instance points DataDirectory at a new empty
    ''' folder, so OpenConnection builds and seeds a database just for that test.
    ''' </summary>
    Public Sub New()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "laundry-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AppDomain.CurrentDomain.SetData("DataDirectory", folder & Path.DirectorySeparatorChar)
    End Sub

    'Saves lines as the page hands them over
    Private Sub Save(ByVal ParamArray Lines() As LLDamageEntrylist)
        ' Only True is checked, since InsertDamageItmes otherwise throws.
        Assert.True(BLL.InsertDamageItmes(New LLDamageEntryDto With {.ItemList = Lines.ToList()}, 0))
    End Sub

    Private Function Line(ByVal ItemCode As String, ByVal Qty As Decimal, ByVal Remark As String, Optional ByVal OldSlNo As Integer = 0,
                          Optional ByVal ReturnNo As String = "0", Optional ByVal ReturnItemNo As String = "0", Optional ByVal Type As String = "") As LLDamageEntrylist
        Return New LLDamageEntrylist With {.MHCode = "1", .UserCode = "tester", .Itemcode = ItemCode, .Qty = Qty, .Remark = Remark, .LDCCancel = "N",
            .oldslno = OldSlNo, .SlNo = ReturnNo, .ItemSlNo = ReturnItemNo, .Type = Type}
    End Function

    ''' <summary>
    ''' An unset Date is Date.MinValue, so the defaults drop both date bounds. The remarks come back
    ''' in serial order.
    ''' </summary>
    Private Function Listed(Optional ByVal FromDate As Date = Nothing, Optional ByVal ToDate As Date = Nothing, Optional ByVal ItemCodes As String = "", Optional ByVal Remarks As String = "") As String()
        Return BLL.GetDamagedItems(0, FromDate, ToDate, ItemCodes, Remarks).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("LDC_REMARK"))).ToArray()
    End Function

    <Fact>
    Public Sub ApprovedReturnLeavesOnceSavedAndComesBackOnceCancelled()
        Dim approved As DataTable = BLL.GetApprovedItemsForDamageEntry("1")
        Assert.Equal(1, approved.Rows.Count)
        ' The one seeded return appears as the grid line it becomes: numbered 1, quantity 2,
        ' return serials 1 and 1, type D.
        Assert.Equal({"1", "TW001", "Towel", "2", "1", "1", "D"}, {"SLno", "ITEMCODE", "ITEMNAME", "LDN_DQTY", "IRN_SERIAL", "IRN_LIST_SERIAL", "Typ"}.Select(Function(c) CStr(approved.Rows(0)(c))))
        Assert.Empty(BLL.GetApprovedItemsForDamageEntry("2").Rows)

        ' Saved with return serials 1 and 1, the line claims that return, so the return leaves the
        ' list.
        Save(Line("TW001", 2, "", 0, "1", "1", "D"))
        Assert.Empty(BLL.GetApprovedItemsForDamageEntry("1").Rows)
        ' The only live line is the one just saved.
        Assert.True(BLL.CancelDamageItmes(CLng(BLL.GetDamagedItems(0, Nothing, Nothing, "", "").Rows(0)("LDN_SLNO"))))
        Assert.Equal(1, BLL.GetApprovedItemsForDamageEntry("1").Rows.Count)
        Assert.Empty(Listed())
        ' No line has serial 99, so nothing is updated.
        Assert.False(BLL.CancelDamageItmes(99))
    End Sub

    <Fact>
    Public Sub GetDamagedItemsNarrowsByLineDateItemAndRemark()
        Save(Line("TW001", 1, "torn edge"), Line("BL001", 2, "AMD"), Line("PG001", 3, "stained"))
        Dim all As DataTable = BLL.GetDamagedItems(0, Nothing, Nothing, "", "")
        Assert.Equal({"LDN_SLNO", "LDD_DDATE", "ITEMCODE", "ITEMNAME", "LLN_STOCK", "LDN_DQTY", "LDC_REMARK"}, all.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        ' The entry date is stored as day text and reads back as today.
        Assert.Equal(Date.Today, CDate(all.Rows(0)("LDD_DDATE")))
        ' Rows come in serial order, so the second row is the second line saved, the AMD one.
        Dim second As DataTable = BLL.GetDamagedItems(CLng(all.Rows(1)("LDN_SLNO")), Nothing, Nothing, "", "")
        Assert.Equal("AMD", Assert.Single(second.Rows.Cast(Of DataRow))("LDC_REMARK"))

        ' Both bounds are inclusive: today to today keeps all three lines, while tomorrow as the
        ' start or yesterday as the end keeps none.
        Assert.Equal(3, Listed(Date.Today, Date.Today).Length)
        Assert.Empty(Listed(FromDate:=Date.Today.AddDays(1)))
        Assert.Empty(Listed(ToDate:=Date.Today.AddDays(-1)))
        ' Each listed code matches whole, and the result keeps serial order.
        Assert.Equal({"torn edge", "stained"}, Listed(ItemCodes:="TW001,PG001"))
        Assert.Equal({"stained"}, Listed(Remarks:="tain"))
    End Sub

    <Fact>
    Public Sub ReplacedLineKeepsItsSerialAndReturnSerials()
        Save(Line("TW001", 2, "", 0, "1", "1", "D"))
        Dim slno As Integer = CInt(BLL.GetDamagedItems(0, Nothing, Nothing, "", "").Rows(0)("LDN_SLNO"))
        ' The UPDATE ignores the replacing line's empty serials and type C, so the line keeps
        ' return 1/1 and that return stays off the approved list.
        Save(Line("TW001", 1, "frayed", slno, "", "", "C"))
        Dim saved As DataRow = Assert.Single(BLL.GetDamagedItems(0, Nothing, Nothing, "", "").Rows.Cast(Of DataRow))
        Assert.Equal({CStr(slno), "1", "frayed"}, {CStr(saved("LDN_SLNO")), CStr(saved("LDN_DQTY")), CStr(saved("LDC_REMARK"))})
        Assert.Empty(BLL.GetApprovedItemsForDamageEntry("1").Rows)
    End Sub
End Class
