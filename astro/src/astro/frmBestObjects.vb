Imports EvroRio.sun
Imports EvroRio.messaging
Imports EvroRio.calculatiions
Imports EvroRio.fieldValidation
Imports ObneFen.altAzGraph
Imports System.Drawing.Drawing2D
Imports ObneFen.globalGraphicsConstants
Imports ObneFen.GraphicsFunctions
Imports System.ComponentModel
Imports System.Math
'*****************************************************************************************
'*
'* Form Name   :      frmBestObjectsv
'* Module Name :      frmBestObjects
'*
'* This form handles the functions for maintaining a users favourite object list and other
'* related events.
'* 
'*****************************************************************************************
Namespace astro
''' <summary>
''' Form for keeping the best objects list: a query strip, a grid of matching rows, a hidden
''' add/amend panel and an altitude/azimuth chart for the row entered on the shown date. The column
''' names set in PopulateGrid are the keys every handler uses to read the current row, so they must
''' stay in step.
''' </summary>
Public Class frmBestObjects

    ''' <summary>
    ''' Mode values held in gAddAmendMode. OK inserts only when the mode equals gADDMODE; any other
    ''' value, including the Byte default of zero, sends an update keyed on txtID.
    ''' </summary>
    Const gADDMODE As Short = 1
    Const gAMENDMODE As Short = 2

    ''' <summary>
    ''' Set by cmdAdd_Click and CmdAmend_Click after the panel is shown, and read only by
    ''' CmdAddRecOK_Click.
    ''' </summary>
    Private gAddAmendMode As Byte
    ''' <summary>
    ''' Hold UT or local sunset and sunrise times depending on PrefTimeDisplay. They are set once at
    ''' load, for today's date.
    ''' </summary>
    Private g_sun_set_time As Double
    Private g_sun_rise_time As Double

    Dim sun As New sun
    ''' <summary>
    ''' Filled once at load from today's date. RowEnter reuses these rise and set times whatever
    ''' date f_date shows.
    ''' </summary>
    Dim srs As SunRiseSet = New SunRiseSet
    Private _drawAltAzGraph As ObneFen.altAzGraph
    ''' <summary>
    ''' A 24 by 3 array of Single. It is replaced wholesale by each getAltAzData result and handed
    ''' to the chart as its points.
    ''' </summary>
    Private _altAzarray As System.Array = Array.CreateInstance(GetType(Single), 24, 3)
    Private coord As New EvroRio.coordinates

    '*****************************************************************************************
    '*
    '* Name       :     b_const_lov_Click
    '*
    '* Function   :     Processes the Constellation LOV for addtions
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub b_const_lov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_const_lov.Click
        'Declarations
        Dim lov As FrmLOV

        Try

            ' A new list form is built on every click, so no pick from an earlier use carries
            ' over.
            lov = New FrmLOV

            lov.LOVParams.Initialize()
            ' InParams(1) names the list shown; "CONST" asks for constellation codes.
            lov.LOVParams.InParams(1) = "CONST"
            lov.ShowDialog()

            ' An empty OutParams(1) means nothing was picked, so the code already in the box is
            ' kept.
            If lov.LOVParams.OutParams(1) <> "" Then
                txtConstCode.Text = lov.LOVParams.OutParams(1)
            End If
            lov.Dispose()
            txtConstCode.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     cmdAdd_Click
    '*
    '* Function   :     Add activity for Best Objects
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Try

            'First display the slot in the screen where new values can be added
            PicAddRecord.Visible = True
            ' The panel has to be both shown and enabled; the designer leaves it hidden and
            ' disabled.
            PicAddRecord.Enabled = True
            FrameAddRecord.Enabled = True
            FrameAddRecord.Visible = True
            FrameAddRecord.Text = "Add New Record"

            'Then de-activate all other buttons and entries
            SetAllItems(False)

            'Set focus in first item in data entry for the user
            txtAddNewNbr.Focus()
            ' The mode is set only after the panel is prepared. OK reads it to choose between
            ' insert and update.
            gAddAmendMode = gADDMODE

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     CmdAddRecCancel_Click
    '*
    '* Function   :     Cancels the add activity for a best object
    '* Inputs     : None
    '* Output     : None
    '*****************************************************************************************
    Private Sub CmdAddRecCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddRecCancel.Click
        ' Cancel writes nothing to the database. It clears the entry boxes so the next Add starts
        ' empty. txtID is left as it is, and only an amend reads it.
        Try

            'Clear down any entries
            txtAddNewNbr.Text = ""
            txtAddNewType.Text = ""
            txtAddNewObjectName.Text = ""
            txtConstCode.Text = ""
            txtMag1.Text = ""
            txtMag2.Text = ""
            TxtSize.Text = ""
            txtAddNewRA_hrs.Text = ""
            txtAddNewRA_mins.Text = ""
            txtAddNewRA_secs.Text = ""
            txtAddNewDecDegs.Text = ""
            txtAddNewDecMins.Text = ""
            txtDescription.Text = ""

            'Make everything active then hide the slot
            SetAllItems(True)

            ' The panel is hidden only after SetAllItems(True) has given the rest of the screen
            ' back.
            FrameAddRecord.Visible = False
            FrameAddRecord.Enabled = False
            PicAddRecord.Visible = False
            PicAddRecord.Enabled = False

            'then redisplay the list on the screen
            PopulateGrid(txtFindConstCode.Text)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    '*****************************************************************************************
    '*
    '* Name       :     cmdAmend_Click
    '*
    '* Function   :     Populates the data grid for processing
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub CmdAmend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAmend.Click

        Dim strRA_hrs_mins_secs As String = ""
        Dim strDEC_degs_mins As String = ""

        Try

            'First check if any records are displayed
            If grdDataGrid2.RowCount = 0 Then
                ' On an empty grid CurrentRow is Nothing, so the cell reads below would fail; this
                ' check stops first.
                AWBMsg("No records displayed - query and then select the one to amend", "", msgType.infoMsg)
                Exit Sub
            End If

            'First display the slot in the screen where new values can be added but set to the current value
            PicAddRecord.Visible = True
            PicAddRecord.Enabled = True
            FrameAddRecord.Enabled = True
            FrameAddRecord.Visible = True
            FrameAddRecord.Text = "Amend Record"
            txtAddNewNbr.Focus()
            ' Amend mode makes OK call the update with the id loaded into txtID below.
            gAddAmendMode = gAMENDMODE

            'Then load values into the data fields
            txtID.Text = grdDataGrid2.CurrentRow.Cells("id").Value
            txtAddNewNbr.Text = grdDataGrid2.CurrentRow.Cells("nbr").Value
            txtAddNewObjectName.Text = grdDataGrid2.CurrentRow.Cells("name").Value
            txtAddNewType.Text = grdDataGrid2.CurrentRow.Cells("type").Value
            txtConstCode.Text = grdDataGrid2.CurrentRow.Cells("constcode").Value
            txtMag1.Text = grdDataGrid2.CurrentRow.Cells("primarymag").Value
            txtMag2.Text = grdDataGrid2.CurrentRow.Cells("secondarymag").Value
            TxtSize.Text = grdDataGrid2.CurrentRow.Cells("separation").Value
            txtDescription.Text = grdDataGrid2.CurrentRow.Cells("description").Value
            ' rastr is read by position: characters 1-2 are hours and 4-5 are minutes, with one
            ' separator between them. For example, "05?34" gives hours "05" and minutes "34".
            strRA_hrs_mins_secs = grdDataGrid2.CurrentRow.Cells("rastr").Value

            If strRA_hrs_mins_secs <> "" Then
                txtAddNewRA_hrs.Text = Mid$(strRA_hrs_mins_secs, 1, 2)
                txtAddNewRA_mins.Text = Mid$(strRA_hrs_mins_secs, 4, 2)
                ' Seconds are always reset to 0 on amend, since only hours and minutes are taken
                ' from rastr.
                txtAddNewRA_secs.Text = 0
            End If

            strDEC_degs_mins = grdDataGrid2.CurrentRow.Cells("decstr").Value

            If strDEC_degs_mins <> "" Then
                ' The three degree characters keep the sign. For example, "-05?12" gives degrees
                ' "-05" and minutes "12".
                txtAddNewDecDegs.Text = Mid$(strDEC_degs_mins, 1, 3)
                txtAddNewDecMins.Text = Mid$(strDEC_degs_mins, 5, 2)
            End If

            'Then de-activate all other buttons and entries
            SetAllItems(False)

            'Set focus in first item in data entry for the user
            txtAddNewNbr.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub


    '*****************************************************************************************
    '*
    '* Name       :     CmdAddRecOK_Click
    '*
    '* Function   :     Commits changes made to the best objects database
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub CmdAddRecOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddRecOK.Click

        'Variable declaration
        Dim decDecimal As Double
        Dim RAHours As Integer
        Dim RAMins As Integer
        Dim RASecs As Double
        Dim DecDegs As Integer
        Dim DecMins As Integer
        Dim DecSecs As Double
        Dim strPlusMinus As String = ""

        Try
            'Validation of entered data
            If (txtAddNewNbr.Text = "") Or (txtAddNewObjectName.Text = "") Then
                AWBMsg("A minimum of a unique Number and a Name must be entered")
                txtAddNewNbr.Focus()

                Exit Sub
            End If

            'Check value of No. entered
            If CShort(txtAddNewNbr.Text) < 1 Or CShort(txtAddNewNbr.Text) > 99999 Then
                AWBMsg("No. must be between 1 and 99999", , msgType.errMsg)
                txtAddNewNbr.Focus()
                Exit Sub
            End If

            If txtAddNewRA_hrs.Text <> "" Then
                If Not val_nbr_range("RA Hours", 0, 23, txtAddNewRA_hrs.Text) Then
                    txtAddNewRA_hrs.Focus()
                    Exit Sub
                End If
            End If

            If txtAddNewRA_mins.Text <> "" Then
                If Not val_nbr_range("RA Mins", 0, 60, txtAddNewRA_mins.Text) Then
                    txtAddNewRA_mins.Focus()
                    Exit Sub
                End If
            End If

            If txtAddNewRA_secs.Text <> "" Then
                If Not val_nbr_range("RA Seconds", 0, 60, txtAddNewRA_secs.Text) Then
                    txtAddNewRA_secs.Focus()
                    Exit Sub
                End If
            End If

            ' The three RA parts must all be given or all be left blank. For example, hours 5,
            ' minutes 30 and blank seconds is refused.
            If (((txtAddNewRA_hrs.Text = "") And ((txtAddNewRA_mins.Text <> "") Or (txtAddNewRA_secs.Text <> ""))) Or ((txtAddNewRA_mins.Text = "") And ((txtAddNewRA_hrs.Text <> "") Or (txtAddNewRA_secs.Text <> ""))) Or ((txtAddNewRA_secs.Text = "") And ((txtAddNewRA_hrs.Text <> "") Or (txtAddNewRA_mins.Text <> "")))) Then
                AWBMsg("Enter RA Hours, minutes and seconds or leave all blank", , msgType.infoMsg)
                txtAddNewRA_hrs.Focus()

                Exit Sub
            End If

            ' Dec degrees and minutes must both be given or both be left blank.
            If (((txtAddNewDecDegs.Text = "") And (txtAddNewDecMins.Text <> "")) Or ((txtAddNewDecMins.Text = "") And (txtAddNewDecDegs.Text <> ""))) Then
                AWBMsg("Enter Dec degrees and minutes or leave both blank")
                txtAddNewDecDegs.Focus()

                Exit Sub
            End If

            ' Each part is range checked on its own; the combined degrees and minutes are checked
            ' further down.
            If txtAddNewDecDegs.Text <> "" Then
                If Not val_nbr_range("Dec degrees", -90, 90, txtAddNewDecDegs.Text) Then
                    txtAddNewDecDegs.Focus()
                    Exit Sub
                End If
            End If

            If txtAddNewDecMins.Text <> "" Then
                If Not val_nbr_range("Dec mins", 0, 59, txtAddNewDecMins.Text) Then
                    txtAddNewDecMins.Focus()
                    Exit Sub
                End If
            End If

            ' Constellation and type are checked again at commit as well as on leaving their
            ' boxes.
            If txtConstCode.Text <> "" Then
                If Not utlCheckConstCode(txtConstCode.Text) Then
                    AWBMsg("Invalid Constellation Code", , msgType.errMsg)
                    txtConstCode.Focus()
                    Exit Sub
                End If
            End If

            If txtAddNewType.Text <> "" Then
                If Not utlCheckDeepSkyObjectType(txtAddNewType.Text) Then
                    AWBMsg("Invalid object type", , msgType.errMsg)
                    txtAddNewType.Focus()
                    Exit Sub
                End If
            End If

            'then carefully set values to zero for all values entered
            If txtAddNewRA_hrs.Text = "" Then
                ' Blanks become "0" only after the all-or-nothing checks have passed, so a fully
                ' blank RA or Dec is saved as zero. If the save then fails, the zeros stay in the
                ' boxes.
                txtAddNewRA_hrs.Text = "0"
            End If
            If txtAddNewRA_mins.Text = "" Then
                txtAddNewRA_mins.Text = "0"
            End If
            If txtAddNewRA_secs.Text = "" Then
                txtAddNewRA_secs.Text = "0"
            End If
            If txtAddNewDecDegs.Text = "" Then
                txtAddNewDecDegs.Text = "0"
            End If
            If txtAddNewDecMins.Text = "" Then
                txtAddNewDecMins.Text = "0"
            End If

            'check the location values are within valid ranges
            EvroRio.calculatiions.HMStoDecimal(CLng(txtAddNewDecDegs.Text), CLng(txtAddNewDecMins.Text), 0, decDecimal)

            ' This catches values that pass the per-part checks but exceed the limit together. For
            ' example, 90 degrees with 30 minutes gives 90.5 and is refused.
            If (decDecimal > 90) Or (decDecimal < -90) Then
                AWBMsg("Dec must be between -90 and +90", "Dec", msgType.errMsg)
                txtAddNewDecDegs.Focus()
                Exit Sub
            End If

            ' CLng results are narrowed into Integer variables here.
            RAHours = CLng(txtAddNewRA_hrs.Text)
            RAMins = CLng(txtAddNewRA_mins.Text)
            RASecs = CDbl(txtAddNewRA_secs.Text)
            RASecs = (RASecs / 10.0) * 60.0

            ' Only the magnitude is stored in DecDegs; the sign travels separately in
            ' strPlusMinus.
            DecDegs = Math.Abs(CLng(txtAddNewDecDegs.Text))
            DecMins = CLng(txtAddNewDecMins.Text)
            DecSecs = 0.0

            ' The text test is needed because CLng("-0") is 0. Without it, a Dec of -0 degrees 30
            ' minutes would be saved as north.
            If CLng(txtAddNewDecDegs.Text) < 0 Or Trim(txtAddNewDecDegs.Text).StartsWith("-") Then
                strPlusMinus = "-"
            Else
                strPlusMinus = "+"
            End If

            ' The mode decides the call. Insert creates a new row, and update rewrites the row
            ' whose id is in txtID.
            If gAddAmendMode = gADDMODE Then
                SQLRoutines.insertBestObjects(CShort(txtAddNewNbr.Text), txtAddNewType.Text, txtAddNewObjectName.Text, txtConstCode.Text, txtMag1.Text, txtMag2.Text, RAHours, RAMins, RASecs, strPlusMinus, DecDegs, DecMins, DecSecs, txtDescription.Text, TxtSize.Text)
            Else
                ' txtID was filled from the hidden id column when Amend was clicked.
                SQLRoutines.updateBestObjects(CInt(txtID.Text), CShort(txtAddNewNbr.Text), txtAddNewType.Text, txtAddNewObjectName.Text, txtConstCode.Text, txtMag1.Text, txtMag2.Text, RAHours, RAMins, RASecs, strPlusMinus, DecDegs, DecMins, DecSecs, txtDescription.Text, TxtSize.Text)
            End If

            'Clear down any entries
            txtAddNewNbr.Text = ""
            txtAddNewType.Text = ""
            txtAddNewObjectName.Text = ""
            txtConstCode.Text = ""
            txtMag1.Text = ""
            txtMag2.Text = ""
            TxtSize.Text = ""
            txtAddNewRA_hrs.Text = ""
            txtAddNewRA_mins.Text = ""
            txtAddNewRA_secs.Text = ""
            txtAddNewDecDegs.Text = ""
            txtAddNewDecMins.Text = ""
            txtDescription.Text = ""

            'Make everything active then hide the slot
            SetAllItems(True)

            ' The list is refreshed under the current find code, so a new or changed row shows
            ' only if it matches that filter.
            FrameAddRecord.Visible = False
            FrameAddRecord.Enabled = False
            PicAddRecord.Visible = False
            PicAddRecord.Enabled = False

            'then redisplay the list on the screen
            PopulateGrid(txtFindConstCode.Text)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     cmdConstLOV_Click
    '*
    '* Function   :     Processes the Constellation LOV
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub cmdConstLOV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConstLOV.Click
        'Declarations
        Dim lov As FrmLOV

        Try
            lov = New FrmLOV

            ' InParams(1) selects the constellation list, and the pick goes into the find box
            ' instead of the entry panel.
            lov.LOVParams.InParams(1) = "CONST"
            lov.ShowDialog()

            ' An empty result leaves the find code as it was.
            If lov.LOVParams.OutParams(1) <> "" Then
                txtFindConstCode.Text = lov.LOVParams.OutParams(1)
            End If
            lov.Dispose()
            txtFindConstCode.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     cmdDelete_Click
    '*
    '* Function   :     Processes the delete request for the current row in the Data grid
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Dim i As Short
        Dim iId As Integer
        Dim objectNo As Integer

        Try

            'First check if any records are displayed
            If grdDataGrid2.RowCount = 0 Then
                AWBMsg("No records displayed - query and then select the one to delete", "", msgType.infoMsg)
                Exit Sub
            End If

            ' The id and number come from the current row: the hidden id column holds the key and
            ' nbr is used only in the prompt.
            iId = grdDataGrid2.CurrentRow.Cells("id").Value
            objectNo = grdDataGrid2.CurrentRow.Cells("nbr").Value

            ' A zero id is treated as no record selected.
            If (iId.ToString = "") Or (iId = 0) Then
                AWBMsg("Select a record to delete", , msgType.infoMsg)
                grdDataGrid2.Focus()
                Exit Sub
            End If

            'Confirm delete
            i = AWBMsgOK("Delete record number  " & objectNo.ToString & "; are you sure?", MsgBoxStyle.OkCancel, "")

            'Perform delete if O.K.
            If (i = 1) Then
                ' The delete is keyed on the hidden id, not on the shown number.
                SQLRoutines.deleteFromBestObjectsByID(iId)
                ' The grid is requeried with the current find code so the deleted row disappears.
                PopulateGrid(txtFindConstCode.Text)
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     CmdFind_Click
    '*
    '* Function   :     Populates the data grid for processing
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub CmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFind.Click
        'Declarations
        Dim strBuffer As String = ""

        Try
            'First verify constellation code enter if any
            If txtFindConstCode.Text <> "" Then
                ' A blank find code skips the check and lists every object.
                If Not utlCheckConstCode(txtFindConstCode.Text) Then
                    AWBMsg("Invalid Constellation Code", , msgType.errMsg)
                    Exit Sub
                End If
            End If

            'Populate the data grid based on search criteria entered
            PopulateGrid(txtFindConstCode.Text)
            grdDataGrid2.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     CmdRenumber_Click
    '*
    '* Function   :     Renumber the Best Objects table
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub CmdRenumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdRenumber.Click
        'Declarations
        Dim lngAnswer As Integer

        Try

            'First check whether user wants to proceed
            lngAnswer = AWBMsgOK("This will renumber all records in increments of 10, Continue?", MsgBoxStyle.YesNo, "")

            ' 6 is the MsgBoxResult value for Yes; any other answer leaves the numbering
            ' untouched.
            If Not (lngAnswer = 6) Then
                Exit Sub
            End If

            'Change mouse cursor to indicate busy and perform the renumbering
            utlChangeCursor(cursorType.cursorHourGlass)
            ' Numbers are reassigned in steps of 10, which leaves gaps for later inserts.
            SQLRoutines.renumberBestObjects(10)

            'Repopulate the grid to reflect the changes then change back the cursor
            PopulateGrid(txtFindConstCode.Text)
            ' The cursor is restored only after the grid has been refreshed.
            utlChangeCursor(cursorType.cursorDefault)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     cmdType_LOV_Click
    '*
    '* Function   :     Processes the Tyoe LOV for Best Objects LOV
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub cmdTypeLOV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypeLOV.Click
        'Declarations
        Dim lov As FrmLOV

        Try
            lov = New FrmLOV

            lov.LOVParams.Initialize()
            ' "MSR OBJ TYPE" selects the object type list, and the pick goes into the type box.
            lov.LOVParams.InParams(1) = "MSR OBJ TYPE"
            lov.ShowDialog()

            If lov.LOVParams.OutParams(1) <> "" Then
                txtAddNewType.Text = lov.LOVParams.OutParams(1)
            End If
            lov.Dispose()
            txtAddNewType.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     frmBestObjects_FormClosed
    '*
    '* Function   :     Restablish AWB MDI logo
    '* Inputs     : e  - Formclosed event
    '* Output     : None
    '*****************************************************************************************
    Private Sub frmBestObjects_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' This runs on every close, including closes through KeyExit.
            My.Forms.frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     frmBestObjects_Load
    '*
    '* Function   :     Initialises the screen
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub frmBestObjects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Variable declaration

        Dim strErrMsg As String = ""
        Dim lDay As Integer
        Dim lMon As Integer
        Dim lYr As Integer
        Dim strAuthMessage As String = ""
        Dim currentDate As Date

        Try

            ' The message buffers are cleared before the calls that write into them.
            strAuthMessage = ""
            strErrMsg = ""

            'Initialise todays date
            f_date.Text = utlGetTodayShortDate()

            'Plot todays AltAz graph 
            If Not (utlValidDate(Today(), currentDate, lDay, lMon, lYr, strErrMsg)) Then
                ' Returning here leaves the grid empty and _drawAltAzGraph unset, so later chart
                ' calls have nothing to draw on.
                AWBMsg(strErrMsg, "Date", msgType.errMsg)
                Exit Sub
            End If

            ' Settings are stored as text and are converted to Double. currentDate is today's
            ' date, as parsed by utlValidDate above.
            srs = sun.CalcSunRiseSet(currentDate, My.Settings.altitude_horizon, CDbl(My.Settings.TimeZone), CDbl(My.Settings.DayLightSaving), CDbl(My.Settings.latitude), CDbl(My.Settings.longitude), strAuthMessage)

            'Get sunset and sunrise times
            If My.Settings.PrefTimeDisplay = "U" Then

                ' Either the UT pair or the local pair is chosen here; the chart calls below and
                ' in RowEnter choose the same way.
                g_sun_set_time = srs.sunSetUT
                g_sun_rise_time = srs.sunRiseUT

            Else
                g_sun_set_time = srs.sunSetLocal
                g_sun_rise_time = srs.sunRiseLocal

            End If

            'Initialise chart container and the drawing area (create Software personalisation table entries after)
            _drawAltAzGraph = New ObneFen.altAzGraph(altAzGraph, "Best Object Altitude / Azimuth", My.Settings.Colour_AltAzBorderLineColour, _
                                                        My.Settings.Colour_AltAzGphBackground, My.Settings.Colour_AltAzGph3DBorder, My.Settings.Colour_AltAzGraphDataLines, _
                                                        My.Settings.Colour_AltAzGraphContainerBackgroundStart, My.Settings.Colour_AltAzGraphContainerBackgroundEnd, _
                                                        My.Settings.Colour_AltAzGraphNight, My.Settings.Colour_AltAzAltLabelColour)

            'Set display parameters
            If My.Settings.PrefTimeDisplay = "U" Then

                ' InitChart takes the rise time first and the set time second.
                _drawAltAzGraph.InitChart(srs.sunRiseUT, srs.sunSetUT, False)

            Else
                _drawAltAzGraph.InitChart(srs.sunRiseLocal, srs.sunSetLocal, False)
            End If

            'default the screen with the first parameter file (after the chart exists: filling
            'the grid enters its first row, and RowEnter draws that row's chart)
            PopulateGrid("")

            'set the focus so the first row in the data set can be selected
            grdDataGrid2.Select()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     PopulateGrid
    '*
    '* Function   :     Populates the data grid with the list of best objects
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub PopulateGrid(ByVal pConst As String)
        'Variable declaration
        Dim iColIndex As Integer

        ' The data source is dropped before the columns are rebuilt, so no columns are left over
        ' from the previous query.
        Try
            'Initialise the data grid
            grdDataGrid2.DataSource = Nothing

            'Get the data to put into the data grid
            Dim bestObjects As List(Of BestObjectsList) = BASPopulateLists.GetAllBestObjectsList(pConst)

            'Set up the data grid columns
            BasDataGridUtils.initReadOnlyDataViewGrid(grdDataGrid2, True)

            ' Columns.Add returns the new column's index. DataPropertyName binds the column to the
            ' BestObjectsList property of the same name, and the column name is the key other
            ' handlers use for Cells lookups.
            iColIndex = grdDataGrid2.Columns.Add("nbr", "No.")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "nbr"

            iColIndex = grdDataGrid2.Columns.Add("name", "Name")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "name"

            iColIndex = grdDataGrid2.Columns.Add("type", "Type")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "type"

            iColIndex = grdDataGrid2.Columns.Add("constcode", "Const")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "constcode"

            iColIndex = grdDataGrid2.Columns.Add("rastr", "RA")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "rastr"

            iColIndex = grdDataGrid2.Columns.Add("decstr", "Dec")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "decstr"

            iColIndex = grdDataGrid2.Columns.Add("primarymag", "Mag")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "primarymag"

            iColIndex = grdDataGrid2.Columns.Add("secondaryMag", "Other Mags")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "secondaryMag"

            iColIndex = grdDataGrid2.Columns.Add("separation", "Separation")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "separation"

            iColIndex = grdDataGrid2.Columns.Add("description", "Description")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "description"

            ' The id, ra and dec columns are hidden. They carry the record key and the decimal
            ' coordinates used for plotting and for updates.
            iColIndex = grdDataGrid2.Columns.Add("id", "id")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "id"
            grdDataGrid2.Columns(iColIndex).Visible = False

            iColIndex = grdDataGrid2.Columns.Add("ra", "ra")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "ra"
            grdDataGrid2.Columns(iColIndex).Visible = False

            iColIndex = grdDataGrid2.Columns.Add("dec", "dec")
            grdDataGrid2.Columns(iColIndex).DataPropertyName = "dec"
            grdDataGrid2.Columns(iColIndex).Visible = False

            'Populate the data grid  and resize columns to fit
            grdDataGrid2.DataSource = bestObjects
            ' Columns are sized to the rows on screen first; then description is set to fill the
            ' remaining width.
            grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            grdDataGrid2.Columns("description").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            grdDataGrid2.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     cmdClose_Click
    '*
    '* Function   :     Processes the exit request
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' The Close button and any outside caller share KeyExit.
            KeyExit()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     KeyExit
    '*
    '* Function   :     Closes the screen
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Public Sub KeyExit()
        Try

            Me.Close()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     SetAllItems
    '*
    '* Function   :     Sets the screen items enabled status according to action
    '* Inputs     : pEnableStatus - False for grayed  True for enabled
    '* Output     : NA
    '*****************************************************************************************
    Public Sub SetAllItems(ByVal pEnableStatus As Boolean)
        Try
            ' These controls are switched together by Add, Amend and the panel's OK and Cancel.
            ' Controls not listed here keep their current state.
            Me.txtFindConstCode.Enabled = pEnableStatus
            Me.f_date.Enabled = pEnableStatus
            Me.grdDataGrid2.Enabled = pEnableStatus
            Me.cmdAdd.Enabled = pEnableStatus
            Me.cmdDelete.Enabled = pEnableStatus
            Me.CmdAmend.Enabled = pEnableStatus
            Me.cmdClose.Enabled = pEnableStatus
            Me.CmdRenumber.Enabled = pEnableStatus
            Me.CmdFind.Enabled = pEnableStatus
            Me.txtNotes.Enabled = pEnableStatus

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub



    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewDecDegs_Enter
    '*
    '* Function   :     Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewDecDegs_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddNewDecDegs.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewDecDegs_KeyPress
    '*
    '* Function   :     Allow numeric values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewDecDegs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddNewDecDegs.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            ' Only the Dec degrees box passes True, since its range of -90 to 90 is the only one
            ' that allows negative values.
            If UtlNumericOnly(KeyAscii, True) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewDecMins_Enter
    '*
    '* Function   :     Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewDecMins_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddNewDecMins.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewDecMins_KeyPress
    '*
    '* Function   :     Allow numeric values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewDecMins_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddNewDecMins.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            ' Dec minutes, like the other numeric boxes, passes False.
            If UtlNumericOnly(KeyAscii, False) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewNbr_Enter
    '*
    '* Function   :     Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewNbr_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddNewNbr.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewNbr_KeyPress
    '*
    '* Function   :     Allow numeric values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewNbr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddNewNbr.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            If UtlNumericOnly(KeyAscii, False) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txfAddNewObjectName_Enter
    '*
    '* Function   :     Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewObjectName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddNewObjectName.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewRA_hrs_Enter
    '*
    '* Function   :     Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewRA_hrs_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddNewRA_hrs.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewRA_hrs_KeyPress
    '*
    '* Function   :     Allow numeric values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewRA_hrs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddNewRA_hrs.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            If UtlNumericOnly(KeyAscii, False) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewRA_mins_Enter
    '*
    '* Function   : Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewRA_mins_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddNewRA_mins.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewRA_mins_KeyPress
    '*
    '* Function   : Allow numeric values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewRA_mins_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddNewRA_mins.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            If UtlNumericOnly(KeyAscii, False) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewRA_secs_KeyPress
    '*
    '* Function   : Allow numeric values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewRA_secs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddNewRA_secs.KeyPress

        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            If UtlNumericOnly(KeyAscii, False) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewType_Enter
    '*
    '* Function   : Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewType_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddNewType.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewType_KeyPress
    '*
    '* Function   :     Allow alpha values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddNewType.KeyPress

        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            If UtlAlphaOnly(KeyAscii) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewType_Validating
    '*
    '* Function   :     Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddNewType.Validating
        Try
            'verify deep sky object type entered if any 
            If txtAddNewType.Text <> "" Then
                If Not utlCheckDeepSkyObjectType(txtAddNewType.Text) Then
                    AWBMsg("Invalid deep sky object type", , msgType.errMsg)
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtConstCode_Enter
    '*
    '* Function   :     Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtConstCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConstCode.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtConstCode_KeyPress
    '*
    '* Function   :     Allow alpha values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtConstCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConstCode.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            If UtlAlphaOnly(KeyAscii) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtConstCode_Validating
    '*
    '* Function   :     Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtConstCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtConstCode.Validating
        Try
            If txtConstCode.Text <> "" Then
                If Not utlCheckConstCode(txtConstCode.Text) Then
                    AWBMsg("Invalid Constellation Code", , msgType.errMsg)
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtDescription_Enter
    '*
    '* Function   :     Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtDescription_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtFindConstCode_Enter
    '*
    '* Function   :     Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtFindConstCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindConstCode.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtFindConstCode_KeyPress
    '*
    '* Function   :     Allow alpha values only
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtFindConstCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFindConstCode.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(e.KeyChar)

        Try
            If UtlAlphaOnly(KeyAscii) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtFindConstCode_Validating
    '*
    '* Function   :     Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtFindConstCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFindConstCode.Validating
        Try
            If txtFindConstCode.Text <> "" Then
                If Not utlCheckConstCode(txtFindConstCode.Text) Then
                    AWBMsg("Invalid Constellation Code", , msgType.errMsg)
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtMag1_Enter
    '*
    '* Function   : Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtMag1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMag1.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtMag2_Enter
    '*
    '* Function   : Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtMag2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMag2.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     TxtSize_Enter
    '*
    '* Function   : Highlights the text box if required
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub TxtSize_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSize.Enter
        Try
            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub



    '*****************************************************************************************
    '*
    '* Name       :     UpDownDate_ValueChanged
    '*
    '* Function   :     Increment / decrements the date to screen
    '*                  then populates the data instruments
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub UpDownDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged

        Try

            'First get the current date on the screen then increment it
            Dim currDate As Date = CDate(f_date.Text)
            ' UpDownDate is limited to -1 through 1, so its value is the day step. For example,
            ' one click up moves the date forward one day.
            currDate = currDate.AddDays(UpDownDate.Value)
            f_date.Text = currDate.ToShortDateString()
            ' The reset re-raises ValueChanged with 0, and AddDays(0) leaves the date unchanged.
            ' Without the reset the control would stay at its limit and further clicks in that
            ' direction would do nothing.
            UpDownDate.Value = 0

            'Move the focus to enable data grid selection processing - configurable option
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                ' With the option set to "Y", moving focus to the grid lets its row-enter
                ' processing redraw for the new date. Otherwise the chart keeps its current plot
                ' until a row is entered.
                grdDataGrid2.Focus()
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     cmdShowMonthView_Click
    '*
    '* Function   :     Displays the month calendar view to enable date selection
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub cmdShowMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click

        Try
            'invert button selected status
            Me.MonthCalendar.Visible = Not Me.MonthCalendar.Visible

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     grdDataGrid2_RowEnter
    '*
    '* Function   :     Selects the row entered
    '*                 Dynamically loads the altAzgraph with the row selected 
    '* Inputs     : ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub grdDataGrid2_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDataGrid2.RowEnter

        Dim d_ra As Double
        Dim d_dec As Double
        Dim currentDate As Date
        Dim strErrMsg As String = ""
        Dim lDay As Short
        Dim lMon As Short
        Dim lYr As Short
        Dim objectNo As Integer

        Try
            'translate the date set from a string to a date
            If Not (utlValidDate(f_date.Text, currentDate, lDay, lMon, lYr, strErrMsg)) Then
                AWBMsg(strErrMsg, "Date", msgType.errMsg)
                f_date.Focus()
                Exit Sub
            End If

            ' Rows with a blank constellation code skip the calculation. The chart is still
            ' redrawn below with the previous points and title.
            If grdDataGrid2.Rows(e.RowIndex).Cells("constcode").Value <> "" Then
                d_ra = grdDataGrid2.Rows(e.RowIndex).Cells("ra").Value
                d_dec = grdDataGrid2.Rows(e.RowIndex).Cells("dec").Value
                ' RA and Dec come from the hidden decimal columns, not from the display strings.
                _altAzarray = coord.getAltAzData(currentDate, d_ra, d_dec, CDbl(My.Settings.TimeZone), CDbl(My.Settings.DayLightSaving), CDbl(My.Settings.latitude), CDbl(My.Settings.longitude))

                'display the AltAz Data in the AltAz chart
                _drawAltAzGraph.plotXYPoints = _altAzarray
                ' The title is "M" followed by the row's nbr value; for example, nbr 31 gives
                ' "Altitude & Azimuth for M31".
                _drawAltAzGraph.Title = "Altitude & Azimuth for M" & grdDataGrid2.Rows(e.RowIndex).Cells("nbr").Value.ToString
            End If

            'Draw the AltAz chart
            If My.Settings.PrefTimeDisplay = "U" Then

                ' The rise and set times are the ones computed at load for today's date.
                _drawAltAzGraph.DrawChart(srs.sunRiseUT, srs.sunSetUT, False)

            Else
                _drawAltAzGraph.DrawChart(srs.sunRiseLocal, srs.sunSetLocal, False)
            End If

            If grdDataGrid2.Rows(e.RowIndex).Cells("constcode").Value <> "" Then
                'Display notes from the Personal_library table for the row selected
                objectNo = grdDataGrid2.CurrentRow.Cells("nbr").Value

                ' Notes are shown only for rows that were also plotted.
                DisplayNotes(e.RowIndex)
            End If
            ' The entered row is also marked as selected.
            grdDataGrid2.Rows(e.RowIndex).Selected = True
        Catch ex As Exception

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     DisplayNotes
    '*
    '* Function   :     Displays notes from the Personal_library table in the mini notes text window
    '* Inputs     : NA
    '* Output     : NA
    '*****************************************************************************************
    Private Sub DisplayNotes(ByVal pRowIndex As Short)

        Try
            ' The description column is shown in full in the read-only notes box.
            txtNotes.Text = grdDataGrid2.Rows(pRowIndex).Cells("description").Value

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     MonthCalendar_DateSelected
    '*
    '* Function   :     Sets the screen date from the date selected in the month calendar
    '* Inputs     : ByVal sender As System.Object, ByVal e As DateRangeEventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        Try
            'Set the date on the screen with the date selected from the month calendar view
            Me.f_date.Text = Me.MonthCalendar.SelectionStart.ToShortDateString()

            'Inverts the button selected status - ie. toggles it
            Me.MonthCalendar.Visible = Not Me.MonthCalendar.Visible

            'Move the focus to enable data grid selection processing - configurable option
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                grdDataGrid2.Focus()
            End If

            'Now populate all the other items
            Me.f_date.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewNbr_Validating
    '*
    '* Function   : Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewNbr_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddNewNbr.Validating

        Try
            If txtAddNewNbr.Text <> "" Then
                ' Setting e.Cancel keeps focus in the box until the value is corrected or cleared;
                ' a blank value passes.
                If Not val_nbr_range("Number", 1, 99999, txtAddNewNbr.Text) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewRA_hrs_Validating
    '*
    '* Function   : Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewRA_hrs_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddNewRA_hrs.Validating

        Try
            If txtAddNewRA_hrs.Text <> "" Then
                ' RA hours must be from 0 to 23.
                If Not val_nbr_range("Number", 0, 23, txtAddNewRA_hrs.Text) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewRA_mins_Validating
    '*
    '* Function   : Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewRA_mins_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddNewRA_mins.Validating

        Try
            If txtAddNewRA_mins.Text <> "" Then
                ' Minutes must be from 0 to 59 on leaving the box.
                If Not val_nbr_range("Number", 0, 59, txtAddNewRA_mins.Text) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewRA_secs_Validating
    '*
    '* Function   : Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewRA_secs_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddNewRA_secs.Validating
        Try
            If txtAddNewRA_secs.Text <> "" Then
                ' Seconds must be from 0 to 59 on leaving the box.
                If Not val_nbr_range("Number", 0, 59, txtAddNewRA_secs.Text) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewDecDegs_Validating
    '*
    '* Function   : Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewDecDegs_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddNewDecDegs.Validating

        Try
            If txtAddNewDecDegs.Text <> "" Then
                ' Degrees must be from -90 to 90, the same limits OK checks again.
                If Not val_nbr_range("Number", -90, 90, txtAddNewDecDegs.Text) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     txtAddNewDecMins_Validating
    '*
    '* Function   : Validates any input for this item
    '* Inputs     : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* Output     : NA
    '*****************************************************************************************
    Private Sub txtAddNewDecMins_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddNewDecMins.Validating

        Try
            If txtAddNewDecMins.Text <> "" Then
                ' Dec minutes must be from 0 to 59.
                If Not val_nbr_range("Number", 0, 59, txtAddNewDecMins.Text) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub


    '*****************************************************************************************
    '*
    '* Name       :     grdDataGrid2_CellContentClick
    '*
    '*****************************************************************************************
    Private Sub grdDataGrid2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDataGrid2.CellContentClick

    End Sub


    '*****************************************************************************************
    '*
    '* Name       :     MonthCalendar_DateChanged
    '*
    '*****************************************************************************************
    Private Sub MonthCalendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateChanged
    End Sub

    '*****************************************************************************************
    '*
    '* Name       :     cmdAddAgenda_Click
    '*
    '* Function   :     Processes the Add to agenda request for the current row in the Data grid
    '* Inputs     : sender and e args
    '* Output     : NA
    '*****************************************************************************************
    Private Sub cmdAddAgenda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddAgenda.Click

        Dim i As Short
        Dim strRA_hrs_mins_secs As String = ""
        Dim strDEC_degs_mins As String = ""
        Dim ra As Double
        Dim dec As Double

        Try

            'First check if any records are displayed
            If grdDataGrid2.RowCount = 0 Then
                ' On an empty grid CurrentRow is Nothing, so the cell reads below would fail; this
                ' check stops first.
                AWBMsg("No records displayed - query and then select for adding to todays agenda", "", msgType.infoMsg)
                Exit Sub
            End If

            'Confirm item should be added to the agenda
            'If prefernce item set to AGENDA_ADD_ACK = "Y" then prompt the user for confirmation
            If My.Settings.OptAgendaACK = "Y" Then
                ' The prompt appears only when OptAgendaACK is "Y"; 6 is the MsgBoxResult value
                ' for Yes.
                i = AWBMsgOK("Add Best Object " & grdDataGrid2.CurrentRow.Cells("nbr").Value.ToString & " to todays agenda. Are you sure?", MsgBoxStyle.YesNo, "Agenda")
                If i <> 6 Then
                    Exit Sub
                End If
            End If

            'Add the row selected to the agenda - occurring item
            strRA_hrs_mins_secs = grdDataGrid2.CurrentRow.Cells("rastr").Value
            strDEC_degs_mins = grdDataGrid2.CurrentRow.Cells("decstr").Value
            ' RA is taken from rastr by position, with seconds always 0. For example, "05?34"
            ' gives 5 hours and 34 minutes.
            EvroRio.calculatiions.HMStoDecimal(CLng(Mid$(strRA_hrs_mins_secs, 1, 2)), CLng(Mid$(strRA_hrs_mins_secs, 4, 2)), 0, ra)
            ' Degrees are taken from characters 2-3, leaving out the sign, and minutes from
            ' characters 5-6. The sign in character 1 is applied afterwards. For example, "-05?12"
            ' gives 5 degrees and 12 minutes, which is then negated.
            EvroRio.calculatiions.HMStoDecimal(CLng(Mid$(strDEC_degs_mins, 2, 2)), CLng(Mid$(strDEC_degs_mins, 5, 2)), 0, dec)
            If Mid$(strDEC_degs_mins, 1, 1) = "-" Then
                dec = -dec
            End If

            ' The agenda key is "BO" followed by the number; for example, nbr 120 gives "BO120".
            ' primarymag must convert to Double, or the add fails and is reported through UtlErr.
            SQLRoutines.insertAgenda("BO" & grdDataGrid2.CurrentRow.Cells("nbr").Value, grdDataGrid2.CurrentRow.Cells("constcode").Value, ra, dec, CDbl(grdDataGrid2.CurrentRow.Cells("primarymag").Value), grdDataGrid2.CurrentRow.Cells("description").Value, EvroRio.globalVars.enumAgendaType.occurring)
            AWBMsg("Best Object " & grdDataGrid2.CurrentRow.Cells("nbr").Value.ToString & " has been added to todays agenda", "Agenda", msgType.infoMsg)

            ' Focus returns to the grid so the same row stays current for the next action.
            grdDataGrid2.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub


End Class
End Namespace
