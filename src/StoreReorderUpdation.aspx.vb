' Lets a pharmacy store user set minimum and maximum stock and three reorder levels, all counted
' in days, for the items of the medicine categories they check. On first load the page fills the
' category repeater, sets both ends of the date range to today, and fills the five day-count boxes
' from the store's saved parameters. btnShow checks the day counts and sends the checked
' categories, the dates and the counts to PharmacyStoreBLL. It then switches to an entry grid
' where each item row gets a rack drop-down, and btSave checks every row again before saving all
' rows in one call. btnSetRlevel takes a separate path: it sends only the item codes of the
' checked categories to its own save call. Every business call passes Session("StoreCounter"), and
' each method except QuoteCatCode logs failures through AddToLogFile.
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports System.IO

Public Class PharmacyStore_StoreReorderUpdation
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    ''' <summary>
    ''' Handlers write a CSS selector into this hidden field to name the element that should get
    ''' focus after the response, such as the first category checkbox or the first min-stock box of
    ''' the item grid.
    ''' </summary>
    Protected WithEvents hidFocus As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents rptCategory As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents txtFromDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtToDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents lblDate As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtMinDays As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtMaxDays As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lblDays As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtReOrderMin As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtReOrderMedium As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtReOrderMax As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lblReOrderDays As Global.System.Web.UI.WebControls.Label
    ''' <summary>
    ''' btnSetRlevel_Click reads this value and returns at once, with nothing fetched or saved, when
    ''' it is "0".
    ''' </summary>
    Protected WithEvents hidConfirm As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnSetRlevel As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnShow As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnCancel As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' divReorderUpdation holds the selection form and divReorderUpdationEntry holds the per-item
    ''' grid; each handler that changes them makes one visible and hides the other.
    ''' </summary>
    Protected WithEvents divReorderUpdation As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblIssueFrom As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblMinQty As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblMaxQty As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblIssueTo As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblReorderMin As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblReorderMed As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblReorderMax As Global.System.Web.UI.WebControls.Label
    Protected WithEvents rptReorderUpdation As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnClose As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnWindowClose As Global.System.Web.UI.WebControls.Button
    Protected WithEvents divReorderUpdationEntry As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnCategoryCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Shared helper used here for the session check, date formatting, client script output and
    ''' writing to the log file.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Business-layer object for the store's reorder data; each call through it passes
    ''' Session("StoreCounter") to select the store.
    ''' </summary>
    Private _PharmacyStoreBLL As New PharmacyStoreBLL

#Region "Page Events"

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' Runs on every request, postbacks included, before any other work on the page.
            _genFun.CheckSession()

            ' First load only: on a postback the controls already carry the posted values, and
            ' seeding them again here would overwrite what the user typed.
            If Not IsPostBack Then

                ' Both ends of the range start as today in dd/MM/yyyy form, and later handlers
                ' pass these strings to the business layer unchanged.
                Me.txtFromDate.Value = _genFun.GetDateString(DateTime.Now, "dd/MM/yyyy")
                Me.txtToDate.Value = _genFun.GetDateString(DateTime.Now, "dd/MM/yyyy")
                ' Start on the selection panel; the entry grid appears only after btnShow finds
                ' items.
                Me.divReorderUpdationEntry.Visible = False
                Me.divReorderUpdation.Visible = True
                FillCategory()

                'fill rack
                LoadRack()
                ' Fills the five day-count boxes; if the store has no saved row they stay blank,
                ' and btnShow will then ask for each value in turn.
                GetReOrderParams()

                ' The client-side SetConfirm() runs on click, before the postback that reaches
                ' btnSetRlevel_Click and its hidConfirm check.
                btnSetRlevel.Attributes.Add("onclick", "javascript:SetConfirm();")
            End If
        Catch ex As Exception
            ' The error is logged with the method name and the request URL and then swallowed, so
            ' the page still renders.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub


    Private Sub GetReOrderParams()

        Dim _DsReorder As DataTable

        Try
            ' Only the first row is read; its five columns map to max stock days, min stock days
            ' and the minimum, medium and maximum reorder days.
            _DsReorder = _PharmacyStoreBLL.GetReOrderParams(Session("StoreCounter"))
            If _DsReorder.Rows.Count > 0 Then
                ' Each value goes into Text by implicit conversion, so a DBNull in a column throws
                ' here, the catch logs it, and the boxes after it stay blank.
                txtMaxDays.Text = _DsReorder.Rows(0)("psn_max_days")
                txtMinDays.Text = _DsReorder.Rows(0)("psn_min_days")
                txtReOrderMin.Text = _DsReorder.Rows(0)("psn_remin_days")
                txtReOrderMedium.Text = _DsReorder.Rows(0)("psn_remed_days")
                txtReOrderMax.Text = _DsReorder.Rows(0)("psn_remax_Days")
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Private Sub FillCategory()

        Dim _ds As DataTable
        Dim _bll As New MedicineBLL
        Try
            ' Called with an empty filter string; the repeater is bound only when rows come back,
            ' so with no rows there are no checkboxes and both action buttons end in 'Please
            ' select a category'.
            _ds = _bll.GetMedCategory("")
            If _ds.Rows.Count > 0 Then
                rptCategory.DataSource = _ds
                rptCategory.DataBind()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the rack table, or Nothing when the call fails or returns no rows;
    ''' rptReorderUpdation_ItemDataBound calls it once per item row, so every row makes its own
    ''' GetRackList call.
    ''' </summary>
    Public Function LoadRack() As DataTable
        Dim _DtList As DataTable
        Dim _BLL As New MedicineBLL
        Try
            _DtList = _BLL.GetRackList()
            If Not IsNothing(_DtList) Then
                If _DtList.Rows.Count > 0 Then
                    Return _DtList
                End If

            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Function

#End Region

    Protected Sub btnSetRlevel_Click(sender As Object, e As EventArgs) Handles btnSetRlevel.Click

        Dim _ObjList As New List(Of ReOrderUpdationStoreDTO)

        ' A value of "0" means the action is dropped before any data is touched.
        If hidConfirm.Value = "0" Then
            Exit Sub
        End If
        Try


            Dim _CatList As String = ""

            ' Builds a comma list of quoted codes from the checked rows; for example, checked
            ' codes A and O'B give 'A','O''B', after the trailing comma is trimmed below.
            For _rCnt = 0 To rptCategory.Items.Count - 1
                If DirectCast(rptCategory.Items(_rCnt).FindControl("chkRoWSelect"), System.Web.UI.WebControls.CheckBox).Checked = True Then
                    _CatList = _CatList & "'" & QuoteCatCode(DirectCast(rptCategory.Items(_rCnt).FindControl("hdnCatCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) & "',"
                End If
            Next

            Dim _Splitter As Char() = {","}
            ' Each entry ends in a quote followed by a comma, so trimming removes only the one
            ' final comma.
            _CatList = _CatList.TrimEnd(_Splitter)

            ' An empty list means no category was checked.
            If _CatList <> "" Then

                ' Uses the same store, categories and date range as btnShow, but sends no day
                ' counts.
                Dim _DtResult As DataTable = _PharmacyStoreBLL.GetItemsByCategoryForReOrderUpdateAsZero(Session("StoreCounter"), _CatList, Me.txtFromDate.Value, Me.txtToDate.Value)

                If _DtResult.Rows.Count > 0 Then

                    If _DtResult Is Nothing Then
                        _genFun.RunScript(Me, "ShowError('Warning','No records found for these values');", False)
                        hidFocus.Value = "input[aria-controls=tblCategory]"
                        Exit Sub
                    End If


                    ' Each DTO carries only ItemCode, and its other fields keep their defaults
                    ' when passed to SaveReOrderUpdationAsZero.
                    For _RCnt As Integer = 0 To _DtResult.Rows.Count - 1
                        Dim _objReOrderStore As New ReOrderUpdationStoreDTO

                        _objReOrderStore.ItemCode = _DtResult.Rows(_RCnt)("IT_CODE")

                        _ObjList.Add(_objReOrderStore)

                    Next
                    Dim _Result As Object = _PharmacyStoreBLL.SaveReOrderUpdationAsZero(_ObjList, Session("StoreCounter"))

                    ' Only a Boolean result produces a message; any other return type ends the
                    ' handler with nothing shown.
                    If TypeOf _Result Is Boolean Then
                        If _Result = True Then
                            _genFun.RunScript(Me, "ShowError('Info','Data saved successfully ')", False)
                            hidFocus.Value = "input[aria-controls=tblCategory]"
                        Else
                            _genFun.RunScript(Me, "ShowError('Error','Faild to save data !')", False)
                        End If

                    End If
                Else

                    _genFun.RunScript(Me, "ShowError('Warning','No records found for these values');", False)
                    hidFocus.Value = "input[aria-controls=tblCategory]"
                    Exit Sub
                End If

                Exit Sub
            Else
                _genFun.RunScript(Me, "ShowError('Warning','Please select a category');", False)
                ' Sends focus to the first category checkbox so the user can pick one.
                hidFocus.Value = "#rptCategory_chkRoWSelect_0"
                Exit Sub
            End If
        Catch ex As Exception
            _genFun.RunScript(Me, "ShowError('Error','Faild to save data !')", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Checks the five day counts, loads items for the checked categories, and then switches to the
    ''' entry grid, copying the inputs into read-only labels.
    ''' </summary>
    Protected Sub btnShow_Click(sender As Object, e As EventArgs) Handles btnShow.Click

        Try

            Dim _CatList As String = ""

            ' First every field is checked for blank text, in screen order; the first blank one
            ' stops the handler and gets the focus.
            If Me.txtMinDays.Text.Trim = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter minimum stock in days');", False)
                Me.txtMinDays.Focus()
                Exit Sub
            End If

            If Me.txtMaxDays.Text.Trim = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter maximum stock in days');", False)
                Me.txtMaxDays.Focus()
                Exit Sub
            End If

            If Me.txtReOrderMin.Text.Trim = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter minimum re-order level stock in days');", False)
                Me.txtReOrderMin.Focus()
                Exit Sub
            End If

            If Me.txtReOrderMedium.Text.Trim = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter medium re-order level stock in days');", False)
                Me.txtReOrderMedium.Focus()
                Exit Sub
            End If

            If Me.txtReOrderMax.Text.Trim = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter maximum re-order level stock in days');", False)
                Me.txtReOrderMax.Focus()
                Exit Sub
            End If

            ' The ordering rules follow: min ≤ reorder min ≤ reorder medium ≤ reorder max ≤ max,
            ' and equal values pass because each test is strict. For example, 10, 12, 15, 20, 30
            ' passes, while reorder min 8 with min 10 clears the max tests and stops at the
            ' min-versus-reorder-min test. Text that is not a whole number within Integer range
            ' makes Integer.Parse throw, which ends in the catch with 'Failed to fetch data'.
            If (Integer.Parse(Me.txtMaxDays.Text.Trim) < Integer.Parse(Me.txtMinDays.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Maximum qty must be greater than minimum qty');", False)
                Me.txtMaxDays.Focus()
                Exit Sub
            End If

            If (Integer.Parse(Me.txtMaxDays.Text.Trim) < Integer.Parse(Me.txtReOrderMin.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Maximum qty must not be less than minimum reorder level');", False)
                Me.txtMaxDays.Focus()
                Exit Sub
            End If

            If (Integer.Parse(Me.txtMaxDays.Text.Trim) < Integer.Parse(Me.txtReOrderMedium.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Maximum qty must not be less than medium reorder level');", False)
                Me.txtMaxDays.Focus()
                Exit Sub
            End If

            If (Integer.Parse(Me.txtMaxDays.Text.Trim) < Integer.Parse(Me.txtReOrderMax.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Maximum qty must not be less than maximum reorder level');", False)
                Me.txtMaxDays.Focus()
                Exit Sub
            End If

            ' With min 10 and reorder min 8 this test fires, and focus goes back to the minimum
            ' box.
            If (Integer.Parse(Me.txtMinDays.Text.Trim) > Integer.Parse(Me.txtReOrderMin.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Minimum qty must be less than or equal to minimum reorder level');", False)
                Me.txtMinDays.Focus()
                Exit Sub
            End If

            If (Integer.Parse(Me.txtReOrderMin.Text.Trim) > Integer.Parse(Me.txtReOrderMedium.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Minimum reorder level must not be greater than medium reorder level');", False)
                Me.txtReOrderMin.Focus()
                Exit Sub
            End If

            If (Integer.Parse(Me.txtReOrderMin.Text.Trim) > Integer.Parse(Me.txtReOrderMax.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Minimum reorder level must not be greater than maximum reorder level');", False)
                Me.txtReOrderMin.Focus()
                Exit Sub
            End If

            If (Integer.Parse(Me.txtReOrderMedium.Text.Trim) > Integer.Parse(Me.txtReOrderMax.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Maximum reorder level must be greater than medium reorder level');", False)
                Me.txtReOrderMedium.Focus()
                Exit Sub
            End If

            If (Integer.Parse(Me.txtReOrderMax.Text.Trim) > Integer.Parse(Me.txtMaxDays.Text.Trim)) Then
                _genFun.RunScript(Me, "ShowError('Warning', 'Maximum reorder level must not be greater than maximum qty');", False)
                Me.txtReOrderMax.Focus()
                Exit Sub
            End If

            ' Builds the same category collection as btnSetRlevel_Click.
            For _rCnt = 0 To rptCategory.Items.Count - 1
                If DirectCast(rptCategory.Items(_rCnt).FindControl("chkRoWSelect"), System.Web.UI.WebControls.CheckBox).Checked = True Then
                    _CatList = _CatList & "'" & QuoteCatCode(DirectCast(rptCategory.Items(_rCnt).FindControl("hdnCatCode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) & "',"
                End If
            Next

            Dim _Splitter As Char() = {","}
            _CatList = _CatList.TrimEnd(_Splitter)

            If _CatList <> "" Then

                ' The day counts are passed as untrimmed text, in the order max, min, reorder max,
                ' reorder medium, reorder min, which differs from the order on screen.
                Dim _DtResult As DataTable = _PharmacyStoreBLL.GetItemsByCategoryForReOrderUpdate(Session("StoreCounter"), _CatList, Me.txtFromDate.Value, Me.txtToDate.Value, txtMaxDays.Text, txtMinDays.Text, txtReOrderMax.Text, txtReOrderMedium.Text, txtReOrderMin.Text)
                If _DtResult.Rows.Count > 0 Then

                    If _DtResult Is Nothing Then
                        _genFun.RunScript(Me, "ShowError('Warning','No records found for these values');", False)
                        hidFocus.Value = "input[aria-controls=tblCategory]"
                        Exit Sub
                    Else

                        ' Swaps the panels and copies the filter values into labels, so the grid
                        ' shows the inputs that produced it.
                        Me.divReorderUpdationEntry.Visible = True
                        Me.divReorderUpdation.Visible = False
                        lblIssueFrom.Text = Me.txtFromDate.Value
                        lblIssueTo.Text = Me.txtToDate.Value
                        lblMinQty.Text = Me.txtMinDays.Text
                        lblMaxQty.Text = Me.txtMaxDays.Text
                        lblReorderMin.Text = Me.txtReOrderMin.Text
                        lblReorderMed.Text = Me.txtReOrderMedium.Text
                        lblReorderMax.Text = Me.txtReOrderMax.Text


                        ' Binding raises rptReorderUpdation_ItemDataBound for each row, which
                        ' fills that row's rack list.
                        rptReorderUpdation.DataSource = _DtResult
                        rptReorderUpdation.DataBind()
                        ' Sends focus to the min-stock box of the first grid row.
                        hidFocus.Value = "#rptReorderUpdation_txtMinStock_0"
                        Exit Sub
                    End If

                Else

                    _genFun.RunScript(Me, "ShowError('Warning','No records found for these values');", False)
                    hidFocus.Value = "input[aria-controls=tblCategory]"
                    Exit Sub
                End If


            Else
                _genFun.RunScript(Me, "ShowError('Warning','Please select a category');", False)
                hidFocus.Value = "#rptCategory_chkRoWSelect_0"

                Exit Sub
            End If


        Catch ex As Exception
            ' Covers a failure from Integer.Parse as well as one from the business call.
            _genFun.RunScript(Me, "ShowError('Error','Failed to fetch data ');", False)

            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Walks every grid row and stops at the first row that breaks a level rule; only when all rows
    ''' pass is the whole list saved in one call, so one bad row means nothing is saved.
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click

        Dim _objReOrderStore As ReOrderUpdationStoreDTO
        Dim _objReOrderStoreList As New List(Of ReOrderUpdationStoreDTO)
        Dim Cmbrack As DropDownList
        Try

            With rptReorderUpdation

                For _Cnt As Integer = 0 To rptReorderUpdation.Items.Count - 1



                    ' Per row, a blank field counts as 0 in every comparison and in the saved
                    ' value. IIf evaluates both arms, but both are plain control reads. Text that
                    ' is not a number makes Integer.Parse throw. The catch below then shows the save
                    ' failure message and logs it.
                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtMinStock"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtMinStock"), System.Web.UI.HtmlControls.HtmlInputText).Value)) > Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then
                        ' The item label is encoded for a JavaScript string because it sits inside
                        ' single quotes in the ShowError call.
                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Maximum stock must be greater than minimum stock')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    ' The rules for each row are: min ≤ max stock, each reorder level ≤ max stock,
                    ' and reorder min ≤ medium ≤ max. Min stock is not compared with the reorder
                    ' levels here. For example, min 5, max 50 and reorder 10/20/40 passes; medium
                    ' 45 with reorder max 40 passes the earlier tests and stops at the
                    ' medium-versus-max test.
                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value)) < Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then
                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Maximum stock must not be less than minimum reorder level')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value)) < Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then

                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Maximum stock must not be less than medium reorder level')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value)) < Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then

                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Maximum stock must not be less than maximum reorder level')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    ' Each rule failure sends focus to the field named first in its message.
                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value)) > Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then
                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Minimum reorder level must not be greater than medium reorder level')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value)) > Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then
                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Minimum reorder level must not be greater than maximum reorder level')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If


                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value)) < Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then
                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Medium  reorder level must be greater than minimum reorder level')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If


                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value)) > Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then
                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Maximum reorder level must be greater than medium reorder level')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value)) < Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then
                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Maximum reorder level must be greater than medium reorder level')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    If Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value)) > Integer.Parse(IIf(DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value)) Then
                        _genFun.RunScript(Me, "ShowError('Warning','(Item-" & HttpUtility.JavaScriptStringEncode(DirectCast(.Items(_Cnt).FindControl("lblItem"), System.Web.UI.WebControls.Label).Text) & ") Maximum reorder level must not be greater than maximum stock')", False)
                        DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Focus()
                        Exit Sub
                    End If

                    ' Reaching this point means the row passed every check above.
                    _objReOrderStore = New ReOrderUpdationStoreDTO


                    ' The saved values are the same ones checked above, with blanks saved as 0
                    ' just as they were compared.
                    _objReOrderStore.MinQty = IIf(DirectCast(.Items(_Cnt).FindControl("txtMinStock"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtMinStock"), System.Web.UI.HtmlControls.HtmlInputText).Value)
                    _objReOrderStore.MaxQty = IIf(DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtMaxStock"), System.Web.UI.HtmlControls.HtmlInputText).Value)
                    _objReOrderStore.MinReQty = IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMin"), System.Web.UI.HtmlControls.HtmlInputText).Value)
                    _objReOrderStore.MedReQty = IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMedium"), System.Web.UI.HtmlControls.HtmlInputText).Value)
                    _objReOrderStore.MaxReQty = IIf(DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("txtReorderMax"), System.Web.UI.HtmlControls.HtmlInputText).Value)
                    ' A blank hidden item code is saved as 0.
                    _objReOrderStore.ItemCode = IIf(DirectCast(.Items(_Cnt).FindControl("hdnItemcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value = "", 0, DirectCast(.Items(_Cnt).FindControl("hdnItemcode"), System.Web.UI.HtmlControls.HtmlInputHidden).Value)

                    Cmbrack = CType(.Items(_Cnt).FindControl("CmbRack"), DropDownList)
                    ' Choosing the blank first entry added in ItemDataBound leaves RackCode
                    ' unassigned on the DTO.
                    If Cmbrack.SelectedValue <> "" Then
                        _objReOrderStore.RackCode = Cmbrack.SelectedValue
                    End If

                    _objReOrderStoreList.Add(_objReOrderStore)

                Next

            End With

            ' One save call for all rows, with the store taken from Session.
            Dim _Result As Object = _PharmacyStoreBLL.SaveReOrderUpdation(_objReOrderStoreList, Session("StoreCounter"))

            If TypeOf _Result Is Boolean Then
                If _Result = True Then
                    _genFun.RunScript(Me, "ShowError('Info','Data saved successfully ')", False)
                    ' On success the handler returns to the selection panel; on failure the grid
                    ' stays visible so the user can correct it.
                    Me.divReorderUpdation.Visible = True
                    Me.divReorderUpdationEntry.Visible = False

                    hidFocus.Value = "input[aria-controls=tblCategory]"
                Else
                    _genFun.RunScript(Me, "ShowError('Error','Faild to save data !')", False)
                End If

            End If

        Catch ex As Exception

            _genFun.RunScript(Me, "ShowError('Error','Faild to save data !')", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns to the selection panel without saving anything; the grid is only hidden.
    ''' </summary>
    Protected Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try

            Me.divReorderUpdation.Visible = True
            Me.divReorderUpdationEntry.Visible = False

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a code can sit inside quotes in the category list; Nothing becomes
    ''' an empty string and so adds an empty quoted pair to the list.
    ''' </summary>
    Private Function QuoteCatCode(ByVal catCode As String) As String
        If catCode Is Nothing Then
            Return ""
        End If
        Return catCode.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Formats a bound date as dd/MM/yyyy; DBNull, or any error while formatting, gives an empty
    ''' string.
    ''' </summary>
    Protected Function GetDateValue(ByVal ObjDate As Object) As String
        Try

            If IsDBNull(ObjDate) Then
                Return ""
            Else
                Return _genFun.GetDateString(ObjDate, "dd/MM/yyyy")
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Fills each data row's rack drop-down; header, footer and separator items are skipped.
    ''' </summary>
    Protected Sub rptReorderUpdation_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptReorderUpdation.ItemDataBound
        Try

            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                Dim hdnRack As HtmlInputHidden = DirectCast(e.Item.FindControl("hdnRack"), HtmlInputHidden)
                Dim Cmbrack As DropDownList = DirectCast(e.Item.FindControl("CmbRack"), DropDownList)
                ' When LoadRack returns Nothing, binding adds no items and only the blank entry
                ' inserted below remains.
                Cmbrack.DataSource = LoadRack()
                Cmbrack.DataTextField = "RKC_DESC"
                Cmbrack.DataValueField = "RK_CODE"
                Cmbrack.DataBind()
                ' A blank entry at index 0 means a row with no rack shows nothing selected.
                Cmbrack.Items.Insert(0, New ListItem("", ""))
                ' hdnRack carries the row's current rack code; a code not in the list makes the
                ' SelectedValue setter throw, the catch logs it, and the row keeps the blank
                ' entry.
                If hdnRack.Value <> "" Then
                    Cmbrack.SelectedValue = hdnRack.Value
                End If

            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
