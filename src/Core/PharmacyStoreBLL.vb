Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Reorder levels of a store counter's items, worked out from what the store issued to the
    ''' counter in a period.
    ''' </summary>
    Public Class PharmacyStoreBLL

        ' Total issued per item of the listed categories to the counter between the two dates,
        ' both included, with the number of days in that period.
        Private Const IssuedItemsSql As String = "SELECT si.it_code, SUM(si.si_qty) AS qty, @toDate::date - @fromDate::date + 1 AS days" &
            " FROM store_issue si JOIN item i ON i.it_code = si.it_code" &
            " WHERE si.si_counter = @counter AND i.medcatcode = ANY(@categories) AND si.si_date BETWEEN @fromDate::date AND @toDate::date" &
            " GROUP BY si.it_code"

        ''' <summary>
        ''' The counter's saved day parameters; no row when it has none.
        ''' </summary>
        Public Function GetReOrderParams(ByVal counter As String) As DataTable
            Return GetDataTable("SELECT psn_min_days, psn_max_days, psn_remin_days, psn_remed_days, psn_remax_days FROM store_reorder_params WHERE psn_counter = @counter", New NpgsqlParameter("counter", counter))
        End Function

        ''' <summary>
        ''' One row per issued item: its quantity and, from the quantity a day, the stock and
        ''' reorder levels for the given numbers of days, with the rack saved for it at the counter.
        ''' </summary>
        Public Function GetItemsByCategoryForReOrderUpdate(ByVal counter As String, ByVal catList As String, ByVal fromDate As String, ByVal toDate As String, ByVal maxDays As Integer, ByVal minDays As Integer, ByVal reMaxDays As Integer, ByVal reMedDays As Integer, ByVal reMinDays As Integer) As DataTable
            Dim _params As List(Of NpgsqlParameter) = IssueParameters(counter, catList, fromDate, toDate)
            _params.Add(New NpgsqlParameter("maxDays", maxDays))
            _params.Add(New NpgsqlParameter("minDays", minDays))
            _params.Add(New NpgsqlParameter("reMaxDays", reMaxDays))
            _params.Add(New NpgsqlParameter("reMedDays", reMedDays))
            _params.Add(New NpgsqlParameter("reMinDays", reMinDays))
            Return GetDataTable("SELECT c.medcatdesc AS mcc_desc, i.itc_desc, i.it_code, i.itn_pack, i.itn_strip, s.qty," &
                " s.qty / s.days * @minDays AS minstock, s.qty / s.days * @maxDays AS maxstock, s.qty / s.days * @reMinDays AS minrol," &
                " s.qty / s.days * @reMedDays AS medrol, s.qty / s.days * @reMaxDays AS maxrol, COALESCE(l.rk_code, '') AS rack" &
                " FROM (" & IssuedItemsSql & ") s JOIN item i ON i.it_code = s.it_code JOIN med_category c ON c.medcatcode = i.medcatcode" &
                " LEFT JOIN store_reorder_level l ON l.srl_counter = @counter AND l.it_code = s.it_code" &
                " ORDER BY c.medcatdesc, i.itc_desc", _params.ToArray())
        End Function

        ''' <summary>
        ''' IT_CODE of the items that GetItemsByCategoryForReOrderUpdate lists.
        ''' </summary>
        Public Function GetItemsByCategoryForReOrderUpdateAsZero(ByVal counter As String, ByVal catList As String, ByVal fromDate As String, ByVal toDate As String) As DataTable
            Return GetDataTable("SELECT it_code FROM (" & IssuedItemsSql & ") s ORDER BY it_code", IssueParameters(counter, catList, fromDate, toDate).ToArray())
        End Function

        ''' <summary>
        ''' Stores each item's stock, reorder levels and rack for the counter in one transaction.
        ''' </summary>
        Public Function SaveReOrderUpdation(ByVal list As List(Of ReOrderUpdationStoreDTO), ByVal counter As String) As Boolean
            Return SaveAll(list, counter, "INSERT INTO store_reorder_level (srl_counter, it_code, srl_min_qty, srl_max_qty, srl_min_reqty, srl_med_reqty, srl_max_reqty, rk_code)" &
                " VALUES (@counter, @item, @minQty, @maxQty, @minReQty, @medReQty, @maxReQty, @rack) ON CONFLICT (srl_counter, it_code) DO UPDATE SET" &
                " srl_min_qty = EXCLUDED.srl_min_qty, srl_max_qty = EXCLUDED.srl_max_qty, srl_min_reqty = EXCLUDED.srl_min_reqty," &
                " srl_med_reqty = EXCLUDED.srl_med_reqty, srl_max_reqty = EXCLUDED.srl_max_reqty, rk_code = EXCLUDED.rk_code")
        End Function

        ''' <summary>
        ''' Sets the three reorder levels of each item at the counter to 0, keeping the rest.
        ''' </summary>
        Public Function SaveReOrderUpdationAsZero(ByVal list As List(Of ReOrderUpdationStoreDTO), ByVal counter As String) As Boolean
            Return SaveAll(list, counter, "INSERT INTO store_reorder_level (srl_counter, it_code) VALUES (@counter, @item)" &
                " ON CONFLICT (srl_counter, it_code) DO UPDATE SET srl_min_reqty = 0, srl_med_reqty = 0, srl_max_reqty = 0")
        End Function

        Private Function SaveAll(ByVal list As List(Of ReOrderUpdationStoreDTO), ByVal counter As String, ByVal sql As String) As Boolean
            Try
                Using _con As NpgsqlConnection = OpenConnection(), _tran As NpgsqlTransaction = _con.BeginTransaction()
                    For Each _item As ReOrderUpdationStoreDTO In list
                        Using _cmd As New NpgsqlCommand(sql, _con, _tran)
                            _cmd.Parameters.AddWithValue("counter", counter)
                            _cmd.Parameters.AddWithValue("item", _item.ItemCode)
                            _cmd.Parameters.AddWithValue("minQty", _item.MinQty)
                            _cmd.Parameters.AddWithValue("maxQty", _item.MaxQty)
                            _cmd.Parameters.AddWithValue("minReQty", _item.MinReQty)
                            _cmd.Parameters.AddWithValue("medReQty", _item.MedReQty)
                            _cmd.Parameters.AddWithValue("maxReQty", _item.MaxReQty)
                            _cmd.Parameters.AddWithValue("rack", If(_item.RackCode, CObj(DBNull.Value)))
                            _cmd.ExecuteNonQuery()
                        End Using
                    Next
                    _tran.Commit()
                End Using
                Return True
            Catch ex As Exception
                Dim _genFun As New GenFunction
                _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The counter, the categories and the period (dd/MM/yyyy) that the issue query takes. The
        ''' page quotes each category code and doubles the quotes inside it ('A','B''C'), so the
        ''' codes are read back out of the quotes and passed as one array.
        ''' </summary>
        Private Function IssueParameters(ByVal counter As String, ByVal catList As String, ByVal fromDate As String, ByVal toDate As String) As List(Of NpgsqlParameter)
            Dim _codes As String() = (From _m As Match In Regex.Matches(catList, "'((?:[^']|'')*)'") Select _m.Groups(1).Value.Replace("''", "'")).ToArray()
            Return New List(Of NpgsqlParameter) From {
                New NpgsqlParameter("counter", counter),
                New NpgsqlParameter("categories", _codes),
                New NpgsqlParameter("fromDate", Date.ParseExact(fromDate, "dd/MM/yyyy", CultureInfo.InvariantCulture)),
                New NpgsqlParameter("toDate", Date.ParseExact(toDate, "dd/MM/yyyy", CultureInfo.InvariantCulture))}
        End Function

    End Class

End Namespace
