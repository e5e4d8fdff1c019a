Imports System.Threading
Imports Npgsql
Imports Xunit

' The tests share one database and one store counter, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Rows that the tests add to the page's database (the one that start.sh loads), each with
''' codes and numbers of its own.
''' </summary>
Public Module TestData

    Public Const Counter As String = "PS01"   ' the store counter of the sign-in stand-in (src/web.config)
    Private ReadOnly ConnectionString As String =
        If(Environment.GetEnvironmentVariable("STOREISSUE_DB"), "Host=127.0.0.1;Port=5432;Database=storeissue;Username=storeissue;Password=storeissue")
    Private lastCode As Integer = CInt(DateTime.Now.TimeOfDay.TotalSeconds) * 100

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function NewCode(ByVal prefix As String) As String
        Return prefix & Interlocked.Increment(lastCode)
    End Function

    ''' <summary>Sets the counter's rate type and requisition-full flag, and the hospital's decimals and first month.</summary>
    Public Sub Settings(Optional ByVal rateType As String = "M", Optional ByVal reqFull As String = "N", Optional ByVal decimals As Integer = 2, Optional ByVal firstMonth As Integer = 4)
        Scalar("update storecounter set psc_siamt = @p0, psc_streqfull = @p1 where psc_code = @p2", rateType, reqFull, Counter)
        Scalar("update hospital set hon_decimal = @p0, hon_fmonth = @p1", decimals, firstMonth)
    End Sub

    ''' <summary>An item with the counter's batches, each (quantity, days to expiry, MRP, purchase rate).</summary>
    Public Function AddItem(ByVal ParamArray batches As (Qty As Decimal, Days As Integer, Mrp As Decimal, PRate As Decimal)()) As String
        Dim code As String = NewCode("I")
        Scalar("insert into item (it_code, itc_desc, itn_strip, itn_pack, itn_mrp, itn_prate) values (@p0, @p1, 10, 5, 3, 2)", code, "Item " & code)
        For Each batch In batches
            Scalar("insert into itemstock (psc_code, it_code, itc_batchno, itd_expdate, itn_qty, itn_mrp, itn_prate) " &
                   "values (@p0, @p1, @p2, current_date + @p3, @p4, @p5, @p6)",
                   Counter, code, "B" & batch.Days, batch.Days, batch.Qty, batch.Mrp, batch.PRate)
        Next
        Return code
    End Function

    ''' <summary>
    ''' A requisition to the counter from a new outlet with the given approval mode, with lines
    ''' (item, requested, supplied); returns its number.
    ''' </summary>
    Public Function AddRequisition(ByVal lines As (Item As String, Qty As Decimal, Supplied As Decimal)(),
                                   Optional ByVal approvalMode As String = "N", Optional ByVal depAuth As String = "Y", Optional ByVal genAuth As String = "Y",
                                   Optional ByVal cancelled As String = "N", Optional ByVal closed As String = "N", Optional ByVal madeTo As String = "S") As String
        Dim outlet As String = NewCode("O")
        Dim number As String = NewCode("R")
        Scalar("insert into outlet (ou_code, ouc_desc, ouc_reqapprv) values (@p0, @p1, @p2)", outlet, "Outlet " & outlet, approvalMode)
        Dim serial As Object = Scalar("insert into storereq (sr_no, psc_code, ou_code, src_reqto, src_cancel, src_close, srd_depauth, srd_genauth) " &
                                      "values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7) returning src_slno",
                                      number, Counter, outlet, madeTo, cancelled, closed, depAuth, genAuth)
        For Each line In lines
            Scalar("insert into storereqdetl (src_slno, it_code, srn_qty, srn_supqty) values (@p0, @p1, @p2, @p3)", serial, line.Item, line.Qty, line.Supplied)
        Next
        Return number
    End Function

End Module
