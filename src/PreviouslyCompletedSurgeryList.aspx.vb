Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Imports System.IO
Imports System.Text


Imports Cylaza.Mediware.CAS.Domain


Partial Class Theatre_PreviouslyCompletedSurgeryList
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Serves a search page for a patient's previously completed surgeries: it builds an SQL
    ''' condition fragment from the patient number and name boxes, then binds the rows that
    ''' TheaterBLL returns to a repeater. A PtNo query-string value opens the page with the search
    ''' UI hidden and loads results at once. Otherwise btnSearch normalises the number and calls
    ''' FillMainRepeater, and btnClear resets everything. Row clicks go through ItemCommand, which
    ''' highlights one row and stores its argument. The markup calls NullCheckDate and TrimString.
    ''' The _genFn helper shared by every handler checks the session, registers client scripts and
    ''' writes the log.
    ''' </summary>
    Private _genFn As New GenFunction

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFn.CheckSession()

        If Page.IsPostBack = False Then
            Try
                divPatDetails.Visible = False

                ' With no PtNo in the query string the search controls are shown; with one, the
                ' number is copied into txtPtNo so FillMainRepeater can read it as though the user
                ' had typed it.
                If Request("PtNo") = "" Then
                    divSerachData.Visible = True
                    divTitle.Visible = True
                    DivRightCloseButton11.Visible = True
                Else
                    txtPtNo.Value = Request("PtNo")
                    divSerachData.Visible = False
                    divTitle.Visible = False
                    DivRightCloseButton11.Visible = False
                    FillMainRepeater()
                End If

            Catch ex As Exception
                _genFn.RunScript(Me, "ShowError('Error','Something Wrong Happened ');", True)
            End Try
        End If
        ' Sits outside the IsPostBack check, so the client table setup is registered on every
        ' request, postbacks included.
        _genFn.RunScript(Me, "SetDatatable();", False)
    End Sub

    Private Sub FillMainRepeater()
        Try
            Dim bllTheater As New TheaterBLL
            Dim dt As DataTable
            Dim strCondition As String = ""

            ' Only the four listed values add any text; any other selection leaves strCondition
            ' empty and falls into the warning below.
            Select Case cmbSearch.Value.Trim()
                ' Wraps the value in % on both sides, so it matches anywhere: "123" matches
                ' "A1234".
                Case "AW"
                    strCondition = ""
                    If txtPtNo.Value.Trim.Length > 0 Then
                        ' Single quotes are doubled so a value such as O'Neil stays inside the SQL
                        ' literal.
                        strCondition &= "   AND THEATBOOK.PT_NO LIKE '%" & txtPtNo.Value.Trim.Replace("'", "''") & "%' "
                    End If
                    If txtPtName.Value.Trim.Length > 0 Then
                        ' The input is upper-cased so it can be compared with UPPER(PTC_PTNAME),
                        ' which makes the name search case-insensitive.
                        strCondition &= "     AND UPPER(PTC_PTNAME) LIKE '%" & txtPtName.Value.Trim.ToUpper.Replace("'", "''") & "%' "
                    End If
                ' Leading % only, so it matches values ending with the input: "123" matches
                ' "A0123" but not "1234".
                Case "ED"
                    strCondition = ""
                    If txtPtNo.Value.Trim.Length > 0 Then
                        strCondition &= "   AND THEATBOOK.PT_NO LIKE '%" & txtPtNo.Value.Trim.Replace("'", "''") & "' "
                    End If
                    If txtPtName.Value.Trim.Length > 0 Then
                        strCondition &= "     AND UPPER(PTC_PTNAME) LIKE '%" & txtPtName.Value.Trim.ToUpper.Replace("'", "''") & "' "
                    End If
                ' Uses equality rather than LIKE, so the whole number or name must match.
                Case "EX"
                    strCondition = ""
                    If txtPtNo.Value.Trim.Length > 0 Then
                        strCondition &= "   AND THEATBOOK.PT_NO = '" & txtPtNo.Value.Trim.Replace("'", "''") & "' "
                    End If
                    If txtPtName.Value.Trim.Length > 0 Then
                        strCondition &= "     AND UPPER(PTC_PTNAME) = '" & txtPtName.Value.Trim.ToUpper.Replace("'", "''") & "' "
                    End If
                ' Trailing % only, so it matches values starting with the input.
                Case "ST"
                    strCondition = ""
                    If txtPtNo.Value.Trim.Length > 0 Then
                        strCondition &= "   AND THEATBOOK.PT_NO LIKE '" & txtPtNo.Value.Trim.Replace("'", "''") & "%' "
                    End If
                    If txtPtName.Value.Trim.Length > 0 Then
                        strCondition &= "     AND UPPER(PTC_PTNAME) LIKE '" & txtPtName.Value.Trim.ToUpper.Replace("'", "''") & "%' "
                    End If
            End Select
            ' Empty when both boxes are blank or the mode is unrecognised; the grid is cleared and
            ' no query is run.
            If strCondition.Trim.Length = 0 Then
                divPatDetails.Visible = False
                RptTestStatusMainList.DataSource = Nothing
                RptTestStatusMainList.DataBind()
                _genFn.RunScript(Me, "ShowError('Warning','Please Enter At Least One Criteria ');", False)
                _genFn.RunScript(Me, "$('#txtPtNo').focus();", False)
                Exit Sub
            End If

            dt = bllTheater.GetPreviouslyCompletedSurgery(Session("HoCode"), strCondition)
            If dt.Rows.Count > 0 Then
                ' The header labels take the first returned row's values, assuming the result set
                ' is for one patient.
                lblPatientName.InnerText = dt.Rows(0).Item("PTC_PTNAME")
                lblPatientNo.InnerText = dt.Rows(0).Item("PT_NO")

                RptTestStatusMainList.DataSource = dt
                RptTestStatusMainList.DataBind()
                If txtPtNo.Value.Trim.Length > 0 Or txtPtName.Value.Trim.Length > 0 Then
                    divPatDetails.Visible = True
                Else
                    divPatDetails.Visible = False
                End If
                _genFn.RunScript(Me, "$('#divNoData').hide();", True)
            Else
                divPatDetails.Visible = False
                RptTestStatusMainList.DataSource = ""
                RptTestStatusMainList.DataBind()
                divPatDetails.Visible = False
            End If

        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Error On Load Repeater');", True)
        End Try
    End Sub

    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        ' The typed number goes through PatientNumberConvert before FillMainRepeater runs, so the
        ' search uses the converted form; a blank box is left alone.
        If txtPtNo.Value.Trim.Length > 0 Then
            Dim bllpt As New PatientBLL
            txtPtNo.Value = bllpt.PatientNumberConvert(txtPtNo.Value.Trim)
        End If

        FillMainRepeater()
    End Sub

    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        txtPtName.Value = String.Empty
        txtPtNo.Value = String.Empty
        ' Resets the match mode to the first dropdown entry.
        cmbSearch.SelectedIndex = 0
        RptTestStatusMainList.DataSource = Nothing
        RptTestStatusMainList.DataBind()
        divPatDetails.Visible = False
        _genFn.RunScript(Me, "$('#txtPtNo').focus();", False)
    End Sub

    Public Function NullCheckDate(ByVal myValue As Object) As String
        If IsDBNull(myValue) Then
            NullCheckDate = ""
        Else
            ' A date value comes out as day/month/year with a 12-hour time and AM/PM, e.g.
            ' 02:05:09 PM; the invariant culture keeps the separators and AM/PM text the same
            ' whatever the server locale is.
            NullCheckDate = CDate(myValue).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        End If
    End Function
    Protected Function TrimString(ByVal obj As Object, Len As Integer) As String
        If IsDBNull(obj) Then
            TrimString = ""
        Else


            ' Cuts to the first Len characters when the text is longer: "abcdef" with Len 4 gives
            ' "abcd", and "abc" is returned unchanged.
            If obj.ToString.Trim.Length > Len Then
                TrimString = obj.ToString.Substring(0, Len)
            Else
                TrimString = obj.ToString
            End If

        End If
    End Function


    Protected Sub RptTestStatusMainList_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptTestStatusMainList.ItemCommand
        Dim rptMain As RepeaterItem
        ' Every row is first set back to the plain style so that only one row stays highlighted;
        ' each item must contain a TrRow control or the Style call fails.
        For Each rptMain In RptTestStatusMainList.Items
            Dim itemMainTrRow As HtmlTableRow = CType(rptMain.FindControl("TrRow"), HtmlTableRow)
            itemMainTrRow.Style.Add("background-color", "rgba(243, 243, 243, 0.73)")
            itemMainTrRow.Style.Add("font-weight", "normal")
        Next
        If e.CommandName = "FILL" Then
            ' The selected row's command argument is kept in a hidden field so the client can read
            ' it after the postback.
            hidBmcSlnoCommon.Value = e.CommandArgument
            Dim currentRowMain As HtmlTableRow = CType(e.Item.FindControl("TrRow"), HtmlTableRow)
            currentRowMain.Style.Add("background-color", "rgba(255, 214, 139, 0.91)")
            currentRowMain.Style.Add("font-weight", "bold")
        End If
    End Sub

    Function IsValidEmailFormat(s As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(s,
               "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$")
    End Function
End Class
