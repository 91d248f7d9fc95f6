Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Imports System.Data.OleDb
Imports System.Data
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class PF_PFeedBackGeneration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Data access objects are created once per page instance; only the feedback object is used in
    ''' the code shown.
    ''' </summary>
    Dim _pfBll As New PatientFeedBackBLL
    Dim _empBLL As New EmployeeBL
    Dim _hkBLL As New HouseKeepingBLL
    ''' <summary>
    ''' Holds the grid's source table; loadGrid replaces it with the distinct group table before
    ''' adding columns.
    ''' </summary>
    Dim _dt As New DataTable

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property


    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property


    ''' <summary>
    ''' Registers a script block with ScriptManager so it also runs after partial postbacks; the
    ''' True argument makes ScriptManager add the script tags itself.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            ' With addScriptTag set, the script is wrapped in a jQuery document-ready handler so
            ' it runs only after the page has loaded.
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' The key combines a seconds-resolution timestamp with a random number, so two scripts
        ' registered in the same second still get distinct keys.
        System.Web.UI.ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Builds one grid row per feedback group for the form and attaches that group's saved remarks;
    ''' on any exception it logs, shows a client error and returns False.
    ''' </summary>
    Function loadGrid(ByVal formNo As String) As Boolean
        Try
            ' Single quotes in the form number are doubled because the value is concatenated into
            ' the filter text.
            _dt = _pfBll.GetFeedBack("AND B.PFB_SLNO='" & Replace(formNo, "'", "''") & "'", Session("UserCode"), Request("Type"))
            Dim view As DataView = _dt.DefaultView
            ' Collapses answer rows to distinct description, code and status combinations, so ten
            ' answers spread over two groups with one status give two rows.
            Dim distinctValues As DataTable = view.ToTable(True, "GRC_DESC", "GR_CODE", "status") 'GROUPING DISTINCT
            ' One object is reused for every lookup; only GroupId changes inside the loop.
            Dim dto As New PFGroupRemarksDto()

            _dt = distinctValues
            _dt.Columns.Add("SiNo")
            _dt.Columns.Add("Remarks")


            If _dt.Rows.Count > 0 Then
                For i As Integer = 0 To _dt.Rows.Count - 1
                    ' The serial number is 1-based, and the Save handler subtracts one from its
                    ' command argument to get back to the row index.
                    _dt.Rows(i)("SiNo") = i + 1

                    dto.FeedBackSlNo = CLng(Request("FbSlNo"))
                    dto.GroupId = CLng(_dt.Rows(i)("GR_CODE"))
                    _dt.Rows(i)("Remarks") = _pfBll.GetRemarks(dto)
                Next
                '-----------SHOWING AND BINDING GRIDS
                DivNoContent.Visible = False
                grdOptions.DataSource = _dt
                grdOptions.DataBind()
            Else
                '-----------NO RECORDS
                DivNoContent.Visible = True
                DivNoContent.InnerHtml = "<br /><div class='cssNoContent'>There is no Questions answered.</div>"
            End If


            '-------------GRID BECOMES READ ONLY IF OPEN IN APPROVAL PAGE----------
            If Not IsNothing(Request("from")) Then
                ' In approval mode the remark box and Save button are disabled, and the Save
                ' handler checks the box's Enabled flag before saving.
                If Request("from") = "A" Then
                    For i As Integer = 0 To grdOptions.Rows.Count - 1
                        CType(grdOptions.Rows(i).FindControl("txtRemrks"), TextBox).Enabled = False
                        CType(grdOptions.Rows(i).FindControl("btnSave"), Button).Enabled = False
                    Next
                End If
            End If
        Catch ex As Exception
            Dim _genFunctions As New GenFunction
            ' The log entry records the method name and the raw request URL with the exception.
            _genFunctions.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

            RunScript("ShowError('Error','Failed to Load Options.');", False)
            Return False
        End Try
    End Function



#Region "--FORM LOADING --"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The grid is loaded only on the first request, so postbacks such as a row Save do not
        ' reload it.
        If Not IsPostBack Then
            loadGrid(Request("FbSlNo"))
        End If
    End Sub

    Protected Sub grdOptions_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles grdOptions.RowCommand
        Dim dto As New PFGroupRemarksDto
        If e.CommandName = "Save" Then
            Dim rowIndex As Integer = Convert.ToInt32(e.CommandArgument.ToString())
            ' The command argument is treated as 1-based, so an argument of 3 refers to grid row
            ' 2.
            Dim txtGrid As TextBox = CType(grdOptions.Rows(rowIndex - 1).FindControl("txtRemrks"), TextBox)

            dto.FeedBackSlNo = CLng(Request("FbSlNo"))
            dto.UserCode = CStr(Session("UserCode"))
            ' The group id comes from the grid's data key at the same index as the text box.
            dto.GroupId = Long.Parse(grdOptions.DataKeys(rowIndex - 1).Value.ToString)
            dto.Remarks = txtGrid.Text
            If txtGrid.Enabled Then
                If _pfBll.InsertGroupRemarks(dto) Then
                    RunScript("ShowSuccess();", False)
                End If
            Else
                RunScript("ShowError('Warning','Failed to Load Options.');", False)
            End If
        End If
    End Sub

    Protected Sub grdOptions_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles grdOptions.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim val As String = CType(e.Row.FindControl("hidHidenVal"), HiddenField).Value
            ' The comparison is case-sensitive and ignores surrounding spaces, so only the exact
            ' value "false" hides the row.
            If val.Trim = "false" Then
                e.Row.Visible = False
            End If
        End If
    End Sub

#End Region

End Class
