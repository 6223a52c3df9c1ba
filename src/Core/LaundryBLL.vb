Imports System.Configuration
Imports System.IO
Imports Mono.Data.Sqlite
Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    'The laundry data, on the SQLite database of the connection string "Laundry"
    Public Class LaundryBLL

        ''' <summary>
        ''' Each call opens a new connection that the caller must dispose. The first call against a
        ''' database with no LL_ITEM entry runs the embedded Laundry.sql script on it, and that is
        ''' how a fresh database gets its schema and seed rows.
        ''' </summary>
        Private Function OpenConnection() As SqliteConnection
            Dim con As New SqliteConnection(ConfigurationManager.ConnectionStrings("Laundry").ConnectionString)
            con.Open()
            Using cmd As New SqliteCommand("SELECT COUNT(*) FROM sqlite_master WHERE name = 'LL_ITEM'", con)
                If CInt(cmd.ExecuteScalar()) = 0 Then
                    ' GetManifestResourceStream returns Nothing when no resource has exactly that
                    ' name, and the StreamReader then throws.
                    Using reader As New StreamReader(GetType(LaundryBLL).Assembly.GetManifestResourceStream("Laundry.sql"))
                        cmd.CommandText = reader.ReadToEnd()
                    End Using
                    cmd.ExecuteNonQuery()
                End If
            End Using
            Return con
        End Function

        Private Function GetTable(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
            Dim dtb As New DataTable
            Using con As SqliteConnection = OpenConnection(), cmd As New SqliteCommand(Sql, con)
                For i As Integer = 0 To Values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                Using adapter As New SqliteDataAdapter(cmd)
                    adapter.Fill(dtb)
                End Using
            End Using
            Return dtb
        End Function

        'That HO's returned items approved as damaged that no live damage line records yet
        Public Function GetApprovedItemsForDamageEntry(ByVal HoCode As String) As DataTable
            ' Rows are numbered 1, 2 and so on in return order, and padded with the constant
            ' columns of an unsaved grid line (no LDN_SLNO, type 'D'). A return drops out once a
            ' live line carries its IRN_SERIAL and IRN_LIST_SERIAL, and it comes back when that
            ' line's LDC_CANCEL becomes 'Y'.
            Return GetTable("SELECT ROW_NUMBER() OVER (ORDER BY r.IRN_SERIAL, r.IRN_LIST_SERIAL) AS SLno, r.ITEMCODE, i.ITEMNAME, i.LLN_STOCK," &
                " r.IRN_QTY AS LDN_DQTY, '' AS LDC_REMARK, NULL AS LDN_SLNO, r.IRN_SERIAL, r.IRN_LIST_SERIAL, 'D' AS Typ," &
                " 0 AS EditMode, 0 AS RemoveMode, 0 AS SaveMode" &
                " FROM LL_RETURN_DAMAGE r JOIN LL_ITEM i ON i.ITEMCODE = r.ITEMCODE" &
                " WHERE r.MHCODE = @p0 AND NOT EXISTS (SELECT 1 FROM LL_DAMAGE d WHERE d.LDC_CANCEL = 'N'" &
                " AND d.IRN_SERIAL = r.IRN_SERIAL AND d.IRN_LIST_SERIAL = r.IRN_LIST_SERIAL)" &
                " ORDER BY r.IRN_SERIAL, r.IRN_LIST_SERIAL", HoCode)
        End Function

        'Live damage lines: that line, or all narrowed by entry date, item code(s) and a fragment of the remark
        Public Function GetDamagedItems(ByVal LDN_SLNO As Long, ByVal FromDate As Date, ByVal ToDate As Date, ByVal ItemCodes As String, ByVal Remarks As String) As DataTable
            ' Each filter switches itself off: serial 0, a null date bound, an empty code list.
            ' Dates are yyyy-MM-dd text, so string order is date order and both bounds are
            ' inclusive. Codes match whole: "TW001,PG001" becomes ",TW001,PG001," and must contain
            ' ",TW001,", so "TW" alone matches nothing. An empty remark gives LIKE '%%', which
            ' every non-null remark matches.
            Return GetTable("SELECT d.LDN_SLNO, d.LDD_DDATE, d.ITEMCODE, i.ITEMNAME, i.LLN_STOCK, d.LDN_DQTY, d.LDC_REMARK" &
                " FROM LL_DAMAGE d JOIN LL_ITEM i ON i.ITEMCODE = d.ITEMCODE" &
                " WHERE d.LDC_CANCEL = 'N' AND (@p0 = 0 OR d.LDN_SLNO = @p0)" &
                " AND (@p1 IS NULL OR d.LDD_DDATE >= @p1) AND (@p2 IS NULL OR d.LDD_DDATE <= @p2)" &
                " AND (@p3 = '' OR ',' || @p3 || ',' LIKE '%,' || d.ITEMCODE || ',%')" &
                " AND d.LDC_REMARK LIKE '%' || @p4 || '%'" &
                " ORDER BY d.LDN_SLNO",
                LDN_SLNO, DateBound(FromDate), DateBound(ToDate), If(ItemCodes, ""), If(Remarks, ""))
        End Function

        ''' <summary>
        ''' Date.MinValue, which an unset Date holds, becomes NULL so that bound is dropped. Any
        ''' other value loses its time part, so it compares with the stored day text.
        ''' </summary>
        Private Function DateBound(ByVal Value As Date) As Object
            If Value = Date.MinValue Then Return DBNull.Value
            Return Value.ToString("yyyy-MM-dd")
        End Function

        'Saves all lines in one transaction: a line with an old serial replaces that line, the others are new lines dated today
        Public Function InsertDamageItmes(ByVal Entry As LLDamageEntryDto, ByVal Mode As Integer) As Boolean
            ' All lines commit together. If an exception occurs before Commit, the transaction is
            ' disposed uncommitted and nothing is saved, so failure shows only as an exception,
            ' never as a False result. An empty ItemList commits nothing and returns True.
            Using con As SqliteConnection = OpenConnection(), trans As SqliteTransaction = con.BeginTransaction()
                For Each line As LLDamageEntrylist In Entry.ItemList
                    Using cmd As New SqliteCommand(con)
                        cmd.Transaction = trans
                        ' A replaced line keeps the entry date, return serials and type that the
                        ' UPDATE leaves alone, while its LDC_CANCEL is rewritten from the line.
                        If line.oldslno > 0 Then
                            cmd.CommandText = "UPDATE LL_DAMAGE SET ITEMCODE = @item, LDN_DQTY = @qty, LDC_REMARK = @remark, LDC_CANCEL = @cancel," &
                                " MHCODE = @ho, USERCODE = @user WHERE LDN_SLNO = @slno"
                            cmd.Parameters.AddWithValue("@slno", line.oldslno)
                        Else
                            cmd.CommandText = "INSERT INTO LL_DAMAGE (LDD_DDATE, ITEMCODE, LDN_DQTY, LDC_REMARK, LDC_CANCEL, MHCODE, USERCODE, IRN_SERIAL, IRN_LIST_SERIAL, LDC_TYPE)" &
                                " VALUES (@date, @item, @qty, @remark, @cancel, @ho, @user, @serial, @listserial, @type)"
                            cmd.Parameters.AddWithValue("@date", Date.Today.ToString("yyyy-MM-dd"))
                            ' Val reads the leading number of the text: "12" gives 12 and "" gives
                            ' 0, so a line not tied to a return stores 0.
                            cmd.Parameters.AddWithValue("@serial", Val(line.SlNo))
                            cmd.Parameters.AddWithValue("@listserial", Val(line.ItemSlNo))
                            cmd.Parameters.AddWithValue("@type", If(line.Type, ""))
                        End If
                        cmd.Parameters.AddWithValue("@item", line.Itemcode)
                        cmd.Parameters.AddWithValue("@qty", line.Qty)
                        cmd.Parameters.AddWithValue("@remark", If(line.Remark, ""))
                        cmd.Parameters.AddWithValue("@cancel", line.LDCCancel)
                        cmd.Parameters.AddWithValue("@ho", line.MHCode)
                        cmd.Parameters.AddWithValue("@user", line.UserCode)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                trans.Commit()
            End Using
            Return True
        End Function

        Public Function CancelDamageItmes(ByVal LDN_SLNO As Long) As Boolean
            ' Cancelling only sets the flag. The row stays, drops out of GetDamagedItems and frees
            ' its return for GetApprovedItemsForDamageEntry. False means no row has that serial; a
            ' line that is already cancelled still gives True.
            Using con As SqliteConnection = OpenConnection(), cmd As New SqliteCommand("UPDATE LL_DAMAGE SET LDC_CANCEL = 'Y' WHERE LDN_SLNO = @slno", con)
                cmd.Parameters.AddWithValue("@slno", LDN_SLNO)
                Return cmd.ExecuteNonQuery() > 0
            End Using
        End Function

        'The items whose name contains the typed text, with their live stock
        Public Function GetLaundryItems(ByVal ItemName As String) As DataTable
            ' A Nothing or empty term becomes LIKE '%%' and lists every item.
            Return GetTable("SELECT ITEMCODE, ITEMNAME, LLN_STOCK FROM LL_ITEM WHERE ITEMNAME LIKE '%' || @p0 || '%' ORDER BY ITEMNAME", If(ItemName, ""))
        End Function
    End Class
End Namespace
