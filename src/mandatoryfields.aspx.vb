' Code-behind for a page that lists the mandatory-field settings of the module named in the
' request, grouped by screen, and saves or regenerates them. Getdata loads the rows through
' RegistrationBLL and builds a display table with one header row per screen, followed by that
' screen's field rows, then binds it to the rptpat repeater. The update button reads each repeater
' item's checkbox and hidden inputs into DTOs and saves the list. The generate button asks the
' business layer to create entries for the module and then rebinds the list. Failures are logged
' and reported to the browser through client script.
Imports System.Data
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Data.Common
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class OP_Mandatoryfields
    Inherits System.Web.UI.Page
    Dim _registrationBLL As New RegistrationBLL
    Dim _dt As New DataTable()
    Dim _dts As New DataTable()
    Dim _genFun As New GenFunction()
    Dim mhcode As String = ""
    Dim searchname As String = ""
    Dim frmval As String = ""
    Dim toval As String = ""
    Dim filter As String = ""
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            ' Binding only on the first request lets postbacks rebuild the repeater items from
            ' view state, so the user's checkbox changes are still there when Btupdate_Click reads
            ' them.
            If Not IsPostBack Then
                Getdata()
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
        End Try
    End Sub
    

    Sub Getdata()
        Dim distinctrecord As DataTable
        Dim tbl As New DataTable()
        _dt = _registrationBLL.Getdetails(Request("Module"))
        ' Holds one row per distinct MDC_SCREEN value, which drives the outer grouping loop.
        distinctrecord = _dt.DefaultView.ToTable(True, "MDC_SCREEN")
        ' With no source rows, tbl gets no columns or rows and the repeater binds empty.
        If _dt.Rows.Count > 0 Then
            tbl.Columns.Add("MDC_FIELDDESC")
            tbl.Columns.Add("MDC_FIELD")
            tbl.Columns.Add("MDC_SCREEN")
            tbl.Columns.Add("MDC_MODULE")
            tbl.Columns.Add("MDC_REQ")
            tbl.Columns.Add("cspan")
            tbl.Columns.Add("HStyle")
            tbl.Columns.Add("display")
            Dim row As DataRow
            ' Every source row is scanned once per screen, so rows are grouped even when a
            ' screen's rows are not adjacent: screens A,B,A give header A, rows 1 and 3, header B,
            ' row 2.
            For i = 0 To distinctrecord.Rows.Count - 1
                Dim j As Integer = 0
                For c = 0 To _dt.Rows.Count - 1
                    If _dt.Rows(c)("MDC_SCREEN").ToString = distinctrecord.Rows(i)("MDC_SCREEN").ToString Then
                        ' j marks that this screen's header is already written, so the header is
                        ' added once, just before the screen's first field row.
                        If j = 0 Then
                            ' A header row carries the screen name as its description, spans two
                            ' columns, is bold, has MDC_REQ "T" and display "none", and leaves the
                            ' field, screen and module columns empty.
                            Dim rowheader As DataRow = tbl.NewRow()
                            rowheader("MDC_FIELDDESC") = distinctrecord.Rows(i)("MDC_SCREEN").ToString
                            rowheader("cspan") = "2"
                            rowheader("HStyle") = "font-weight:bold; font-size:14px"
                            rowheader("MDC_REQ") = "T"
                            rowheader("display") = "none"
                            tbl.Rows.Add(rowheader)
                            j = 1
                        End If
                        ' Field rows copy the source values and use a single column span with no
                        ' extra style or display setting.
                        row = tbl.NewRow()
                        row("MDC_FIELDDESC") = _dt.Rows(c)("MDC_FIELDDESC").ToString
                        row("MDC_FIELD") = _dt.Rows(c)("MDC_FIELD").ToString
                        row("MDC_SCREEN") = _dt.Rows(c)("MDC_SCREEN").ToString
                        row("MDC_MODULE") = _dt.Rows(c)("MDC_MODULE").ToString
                        row("MDC_REQ") = _dt.Rows(c)("MDC_REQ").ToString
                        row("cspan") = "1"
                        row("HStyle") = ""
                        row("display") = ""
                        tbl.Rows.Add(row)
                    End If
                Next
            Next
        End If
        rptpat.DataSource = tbl
        rptpat.DataBind()
    End Sub


    Private Function SaveMandatoryField() As Boolean
        Try
            Dim mfieldlist As New List(Of MandatoryfieldDTO)
            Dim chkActive As CheckBox
            Dim hdnfield As String
            ' Builds one DTO per repeater item, in item order, from its checkbox and three hidden
            ' inputs.
            For i As Integer = 0 To rptpat.Items.Count - 1
                Dim mfield As New MandatoryfieldDTO()
                chkActive = rptpat.Items(i).FindControl("chkClose")
                hdnfield = DirectCast(rptpat.Items(i).FindControl("hdnfield"), HtmlInputHidden).Value
                Dim hdnscreen As String
                Dim hdnmodule As String
                hdnscreen = DirectCast(rptpat.Items(i).FindControl("hdnscreen"), HtmlInputHidden).Value
                hdnmodule = DirectCast(rptpat.Items(i).FindControl("hdnmodule"), HtmlInputHidden).Value
                mfield.MDC_FIELD = hdnfield
                mfield.MDC_SCREEN = hdnscreen
                mfield.MDC_MODULE = hdnmodule
                ' The session user code is stored on each DTO.
                mfield.US_CODE = Session("UserCode")
                ' A checked box gives "Y" and an unchecked one gives "N", so every item's flag is
                ' written whatever its earlier value.
                If chkActive.Checked = True Then
                    mfield.MDC_REQ = "Y"
                Else
                    mfield.MDC_REQ = "N"
                End If
                mfieldlist.Add(mfield)
            Next
            ' If an exception occurs, the handler logs it, shows an error and returns False, and
            ' the caller then shows its own failure message too.
            Return _registrationBLL.Updatemandatoryfields(mfieldlist)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
            Return False
        End Try
    End Function


    Protected Sub Btupdate_Click(sender As Object, e As EventArgs) Handles Btupdate.Click
        Try
            If SaveMandatoryField() = True Then
                _genFun.RunScript(Me, "ShowError('Info','Data updated successfully');", False)
            Else
                _genFun.RunScript(Me, "ShowError('Error','Failed to save data');", False)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Failed to save data');", False)
        End Try
    End Sub
    ''' <summary>
    ''' An empty message clears and hides divMessage. Any other message is placed in it as HTML and
    ''' shown, and by default it fades out after 6000 ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sScript As String
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"
            If bAutoHide Then
                sScript = sScript & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If
        ' The key combines the current second with a random number so that each call gets its own
        ' key and a script block with a repeated key is not skipped.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(500)), sScript, True)
    End Sub
    Private Function GenerateMandatoryField() As Boolean
        Try
            ' Generation uses the Module value from the request and the session user code.
            Return _registrationBLL.GenerateMandatory(Request("Module"), Session("UserCode"))
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Something went wrong');", False)
            Return False
        End Try
    End Function
    Protected Sub btngenerate_Click(sender As Object, e As EventArgs) Handles btngenerate.Click
        ' Clears any earlier message before the new result is reported.
        ShowMessage("")
        Try
            If GenerateMandatoryField() Then
                _genFun.RunScript(Me, "ShowError('Info','Data saved successfully');", False)
                ' Rebinds after a successful generation so the new entries appear without a fresh
                ' page load.
                Getdata()
            Else
                _genFun.RunScript(Me, "ShowError('Error','Failed to save data');", False)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Failed to save data');", False)
        End Try
    End Sub


End Class
