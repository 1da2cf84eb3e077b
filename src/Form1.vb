' Runs a multi-channel data acquisition device through a native DLL from one Windows form. Connect
' signs the device on and sets fSignedOn and usCurDevID, which the rate combo and the scan both
' rely on. Scan fills a SCAN_OBJECT, starts the device, then polls it in a loop inside its own
' click handler. DoEvents inside that loop lets Stop, Pause and Exit change the shared flags
' fScanRunning and fScanPause. Raw counts and digital-input bytes read from the driver are turned
' into voltages and written to the per-channel text boxes that Form1_Load gathers into arrays.
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class Form1

#Region "define typedef prototype"

    ''' <summary>
    ''' Sequential layout with 4-byte packing fixes each field's byte offset as the DLL sees the
    ''' structure passed by reference, so reordering, adding or retyping a field shifts every field
    ''' after it.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4, CharSet:=CharSet.Ansi)> _
    Structure SCAN_OBJECT
        Dim SO_bScanType As Byte
        Dim SO_dblDevRate As Double
        Dim SO_iTotalPointsReadByDrvr As Integer
        ''' <summary>
        ''' Refreshed by each read call; the scan loop compares it with the points per scan to
        ''' decide when to fetch and how many points to take.
        ''' </summary>
        Dim SO_iPointsInBuffer As Integer
        Dim SO_iStatus As Integer
        Dim SO_iSizeVoltageArray As Integer
        Dim SO_iCurHead As Integer
        Dim SO_iCurTail As Integer
        Dim SO_bDigitalInput As Byte
        Dim SO_bChecksum As Byte
        Dim SO_DeviceDisconnect As Byte
        Dim SO_iScanStartTime As Integer
        Dim SO_iScanEndTime As Integer
        Dim SO_bScanArg As Byte
    End Structure

    '==================================================================================================================
    '
    'prototypes
    '
    '==================================================================================================================

    <DllImport("LL_USB2k.DLL", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function DLL_StartScan_DIO(ByVal usDeviceID As Short, ByRef ScanObject As SCAN_OBJECT, ByVal bStartMode As Byte) As Byte
    End Function

    ''' <summary>
    ''' The buffers are passed as a reference to their first element, so the DLL gets the start
    ''' address to write counts and digital bytes into; the arrays must hold at least
    ''' numPointsToRead elements. The scan loop calls this with 0 points just to refresh ScanObject.
    ''' </summary>
    <DllImport("LL_USB2k.DLL", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function DLL_ReadScanDataWithDigin(ByVal usDevID As Short, ByRef iDynaVoltageBuff As Integer, ByRef bDynaDiginBuff As Byte, ByRef bCurScanChan As Byte, ByVal numPointsToRead As Short, ByRef ScanObject As SCAN_OBJECT) As Byte
    End Function

    <DllImport("LL_USB2k.DLL", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function DLL_EndScan_DIO(ByVal uiDevId As Short, ByVal fEmptyBuffer As Byte, ByVal uiTimeOut_NOT_CURRENTLY_USED As Integer, ByVal bScanPauseOrTerminate_NOT_CURRENTLY_USED As Byte) As Byte
    End Function

    ''' <summary>
    ''' Called only by btnConnect_Click, which treats a return of 0 as failure; the other calls here
    ''' treat nonzero as success in the same way.
    ''' </summary>
    <DllImport("LL_USB2k.DLL", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SP_InitAllDevices(ByRef pusDevList As Short, ByRef bDevCnt As Byte, ByRef dblRate As Double, ByVal fShowDevList As Byte) As Byte
    End Function

    <DllImport("LL_USB2k.DLL", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SP_SendChan(ByVal usDeviceID As Short, ByVal bCurChan As Byte, ByRef pbDigInput As Byte) As Byte
    End Function

    <DllImport("LL_USB2k.DLL", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function SP_SendRate(ByRef dblRate As Double, ByVal usDeviceID As Short) As Byte
    End Function

#End Region

#Region "global Variables for program"

    'global user variables
    Public scanChanVolts(8) As TextBox
    ''' <summary>
    ''' Indexed by channel position like scanChanVolts; Form1_Load fills slots 0 to 7, and slot 7
    ''' shows the calibration channel when cal scanning is on.
    ''' </summary>
    Public scanChanDig(8) As TextBox
    Public scanChanLabels(8) As Label

    ''' <summary>
    ''' Set by btnConnect_Click; comboRate_SelectedIndexChanged sends a rate only while this is
    ''' True.
    ''' </summary>
    Public fSignedOn As Boolean  'sign on protection
    ''' <summary>
    ''' Shared by the scan loop and the Stop and Exit handlers; the loop sees a change only after
    ''' one of its DoEvents calls lets those handlers run.
    ''' </summary>
    Public fScanRunning As Boolean  'runnig scan
    Public fRetValMisc As Boolean  'RetVal - debug
    ''' <summary>
    ''' Toggled by btnPause_Click; while True the scan loop keeps polling the buffer count but reads
    ''' no data.
    ''' </summary>
    Public fScanPause As Boolean
    Public usCurDevID As Short  'current device
    ''' <summary>
    ''' Resized inside the scan loop to the number of points fetched in each read.
    ''' </summary>
    Public lRawCountArray() As Int32  'array to hold scan data
    Public bDiginBuff() As Byte  'array to hold digin data

    'scan types
    Public Const SINGLE_CHAN_SCAN As Short = 1
    Public Const MULTI_CHAN_SCAN As Short = 2
    Public Const MULTI_CHAN_CAL_SCAN As Short = 3
    ''' <summary>
    ''' btnScan_Click uses only the three digital-input variants, 4, 5 and 6, as SO_bScanType.
    ''' </summary>
    Public Const SINGLE_CHAN_DIGIN_SCAN As Short = 4
    Public Const MULTI_CHAN_DIGIN_SCAN As Short = 5
    Public Const MULTI_CHAN_CAL_DIGIN_SCAN As Short = 6

#End Region

#Region "user functions"

    '==================================================================================================================
    '
    '    user functions
    '
    '==================================================================================================================

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ' Buttons stay disabled during sign-on so DoEvents can't start a second sign-on or a scan;
        ' on failure only Connect and Exit come back, on success the scan controls are enabled
        ' too.
        Dim bRetVal As Byte
        Dim bGain As Byte
        Dim dblRate() As Double
        Dim usDevList(32) As Short

        Msgs.Text = "DLL_Init - wait. . ." & vbCrLf

        ' Implicit conversion from the text box; non-numeric text throws before any DLL call.
        usDevList(0) = txtDevID.Text

        'set up start screen
        btnConnect.Enabled = False
        btnScan.Enabled = False
        btnExit.Enabled = False

        usCurDevID = CType(txtDevID.Text, Short) 'fetch currrent Device ID

        ReDim dblRate(32)
        ' The requested rate goes in the first element because only that element's reference is
        ' passed to the DLL.
        dblRate(0) = 100
        bGain = 0

        'initial msgs
        Msgs.Text = Msgs.Text & "Signing on at " & dblRate(0) & "Hz, channel " & bGain & vbCrLf
        ' Repaints the message box before the native call blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()
        '
        usDevList(0) = txtDevID.Text
        ' The first elements of usDevList and dblRate are passed by reference so the DLL sees the
        ' start of each array; the final 1 is the fShowDevList argument.
        bRetVal = SP_InitAllDevices(usDevList(0), 0, dblRate(0), 1)
        If (bRetVal = 0) Then
            Msgs.Text = Msgs.Text & "SP_Signon failed" & vbCrLf
            System.Windows.Forms.Application.DoEvents()
            btnConnect.Enabled = True
            btnExit.Enabled = True
            Exit Sub
        End If
        Msgs.Text = Msgs.Text & "SP_Signon success" & vbCrLf
        System.Windows.Forms.Application.DoEvents()

        fSignedOn = True
        btnScan.Focus()
        System.Windows.Forms.Application.DoEvents()

        btnScan.Enabled = True
        btnScanStop.Enabled = False  'can't stop now since no scan is runnign 
        lblMainChan.Enabled = True
        comboMainChan.Enabled = True
        comboScanChans.Enabled = True
        lblScanChans.Enabled = True
        chkCalScan.Enabled = True

        Msgs.Text = Msgs.Text & "Successful initialization" & vbCrLf
        System.Windows.Forms.Application.DoEvents()
        btnConnect.Enabled = True
        btnScan.Enabled = True
        btnExit.Enabled = True
    End Sub

    ''' <summary>
    ''' Starts a scan and runs the whole read-and-display loop inside this handler until
    ''' fScanRunning is cleared, then ends the scan and restores the controls. Everything it reads
    ''' from the UI is parsed from combo text, so a non-numeric selection throws.
    ''' </summary>
    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        Dim bRetVal As Byte
        Dim bScanStart As Byte
        Dim bScanArg As Byte
        Dim ScanObj As SCAN_OBJECT
        Dim ChanCnt As Int32
        Dim dblPrevChan As Double
        Dim dblVoltage As Double
        Dim lScanPoints As Int32
        Dim bScanChan As Byte

        Dim i As Int32

        Dim ScanBuffPos As Byte
        Dim iNumPointsToRead As Int32
        Dim bWaitCount As Int64

        ' configure the scan parameters
        bScanArg = CType(comboScanChans.Text, Double) + chkCalScan.CheckState
        ' CheckState is 1 when calibration is checked, so 4 channels with cal gives 5 points per
        ' scan; 8 channels with cal gives 9, which this caps at 8.
        If (bScanArg > 8) Then bScanArg = 8
        '
        ScanObj.SO_bScanType = SINGLE_CHAN_DIGIN_SCAN
        ' One channel selects type 4, more selects 5, and calibration overrides both with 6.
        If (CType(comboScanChans.Text, Double) > 1) Then
            ScanObj.SO_bScanType = MULTI_CHAN_DIGIN_SCAN
        End If
        ' Only without calibration are the boxes cleared and the first bScanArg enabled; with
        ' calibration, slot 7 is forced on just below.
        If (chkCalScan.Checked = True) Then
            ScanObj.SO_bScanType = MULTI_CHAN_CAL_DIGIN_SCAN
        Else
            For i = 0 To comboScanChans.Items.Count - 1
                scanChanVolts(i).Text = ""
                scanChanDig(i).Text = ""
            Next i
            For i = 0 To comboScanChans.Items.Count - 1
                scanChanVolts(i).Enabled = False
                scanChanDig(i).Enabled = False
                scanChanLabels(i).Enabled = False
            Next i
            For i = 0 To bScanArg - 1
                scanChanVolts(i).Enabled = True
                scanChanDig(i).Enabled = True
                scanChanLabels(i).Enabled = True
            Next i
        End If
        ' if cal scanning always set to inclde cal voltage channel
        If (chkCalScan.Checked = True) Then
            scanChanVolts(7).Enabled = True
            scanChanDig(7).Enabled = True
        End If

        ScanObj.SO_bScanArg = bScanArg - chkCalScan.CheckState
        ' SO_bScanArg sent to the driver ends up as the plain channel count from comboScanChans,
        ' without the calibration point.
        ScanObj.SO_bScanArg = CType(comboScanChans.Text, Byte)

        ScanObj.SO_dblDevRate = CType(comboRate.Text, Double)

        Msgs.Text = Msgs.Text & "DLL_StartScan_DIO()-> WAIT" & vbCrLf
        System.Windows.Forms.Application.DoEvents()

        bScanStart = 1
        ' ScanObj goes by reference so the driver can fill its counters; a nonzero return means
        ' the scan started.
        bRetVal = DLL_StartScan_DIO(usCurDevID, ScanObj, bScanStart)
        If (bRetVal <> 0) Then
            Msgs.Text = Msgs.Text & "success starting scan" & vbCrLf

            btnScan.Enabled = False
            btnPause.Enabled = True
            comboRate.Enabled = False
            lblRate.Enabled = False
            comboScanChans.Enabled = False
            lblScanChans.Enabled = False
            lblScanChans.Enabled = False
            chkCalScan.Enabled = False
            btnExit.Enabled = False
            btnConnect.Enabled = False
            btnScanStop.Enabled = True
            btnScanStop.Focus()
            System.Windows.Forms.Application.DoEvents()

            ScanBuffPos = 0
            ' Used as the modulus that maps a point index to a display box.
            bScanChan = CType(comboScanChans.Text, Byte) 'valid scan chan(1 to 8)

            fScanPause = False
            btnPause.Text = "pause data read"

            'need an extra point of scan 1 chan IIF cal scanning
            If ((chkCalScan.Checked = True) And (CType(comboScanChans.Text, Double) > 1) And (CType(comboScanChans.Text, Double) < 8)) Then
                ' Example: 3 channels with cal gives bScanChan 4, so indexes cycle through boxes 0
                ' to 3; with 1 or 8 channels there is no extra point.
                bScanChan = bScanChan + 1
            End If

            ' Points per full scan, e.g. 4 for 3 channels plus calibration; the arrays start with
            ' lScanPoints + 1 elements.
            lScanPoints = bScanArg  'lScanPoints is # of scans for 
            ReDim lRawCountArray(lScanPoints)  'array to hold scan data
            ReDim bDiginBuff(lScanPoints)  'array to hold digin data

            dblPrevChan = 0
            fScanRunning = True

            ' Runs on the UI thread, so the DoEvents at the top of each pass is the only place
            ' Stop, Pause and Exit clicks are handled.
            While (fScanRunning)
                System.Windows.Forms.Application.DoEvents()
                'DLL call to access data
                bRetVal = DLL_ReadScanDataWithDigin(usCurDevID, lRawCountArray(0), bDiginBuff(0), ScanBuffPos, 0, ScanObj)
                ' The 0-point read just above only refreshes ScanObj, and its buffer count is
                ' shown here.
                txtBuffPoints.Text = ScanObj.SO_iPointsInBuffer
                txtBuffPoints.Update()
                ' While paused nothing is read; otherwise data is fetched only once at least four
                ' full scans are buffered, which also satisfies the first test for any positive
                ' lScanPoints.
                If (fScanPause = True) Then  'just waiting here 
                    bWaitCount = 0
                ElseIf ((ScanObj.SO_iPointsInBuffer >= lScanPoints) AndAlso (ScanObj.SO_iPointsInBuffer >= 4 * lScanPoints)) Then
                    'this sets data acumulated to a multiple of ScanObj.SO_iPointsInBuffer
                    iNumPointsToRead = (ScanObj.SO_iPointsInBuffer \ lScanPoints) * lScanPoints
                    ' The count is rounded down to whole scans, e.g. 23 buffered points at 4 per
                    ' scan gives (23 \ 4) * 4 = 20; ReDim with that upper bound leaves 21
                    ' elements.
                    ReDim lRawCountArray(iNumPointsToRead)  'array to hold scan data
                    ReDim bDiginBuff(iNumPointsToRead)  'array to hold digin data
                    bRetVal = DLL_ReadScanDataWithDigin(usCurDevID, lRawCountArray(0), bDiginBuff(0), ScanBuffPos, iNumPointsToRead, ScanObj)
                    If (bRetVal <> 0) Then
                        ' Starts at the last point of the first scan, which holds the calibration
                        ' reading when cal scanning; with 4 points per scan it takes 3, 7, 11 and
                        ' so on.
                        ChanCnt = lScanPoints - 1  'compensate extra point of scan 1 chan IIF cal scanning
                        For i = 0 To iNumPointsToRead - 1
                            System.Windows.Forms.Application.DoEvents()
                            If (chkCalScan.Checked = True) Then
                                ' Advances at i = 4, 8, 12 for 4 points per scan, so every point
                                ' in a scan is taken against that scan's own calibration reading.
                                If ((i <> 0) AndAlso ((i Mod lScanPoints) = 0)) Then
                                    ChanCnt = ChanCnt + lScanPoints
                                End If
                                ' Subtracts &H800000 and scales by 5.9604645E-07: a raw count of
                                ' &H800000 gives 0.000000, and &H800000 + 100000 gives about
                                ' 0.059605.
                                dblPrevChan = (lRawCountArray(ChanCnt) - &H800000) * 5.9604645E-07
                                scanChanVolts(7).Text = Format(dblPrevChan, "#####.000000")
                            End If
                            dblVoltage = (lRawCountArray(i) - &H800000) * 5.9604645E-07
                            ' Without calibration dblPrevChan stays 0, so the value shown is the
                            ' plain converted count.
                            dblVoltage = dblVoltage - dblPrevChan  'get difference
                            ' With one channel bScanChan is 1, so i Mod 1 sends every point to box
                            ' 0 and the last point read is what stays visible.
                            If (CType(comboScanChans.Text, Double) = 1) Then
                                scanChanVolts(i Mod bScanChan).Text = Format(dblVoltage, "#####.000000")
                                scanChanDig(i Mod bScanChan).Text = bDiginBuff(i)
                            Else
                                ' Past the first two scans, each index with i Mod bScanArg = 1
                                ' sleeps 20000 / rate ms, e.g. 200 ms at 100 Hz; with bScanArg 4
                                ' that is i = 9, 13, 17, and the count is shown in txtWaitLoops.
                                If ((i <> 0) AndAlso ((i Mod bScanArg) = 1 And (i > bScanArg * 2))) Then
                                    Thread.Sleep(Int(20000 / Int(comboRate.Text)))
                                    bWaitCount = bWaitCount + 1
                                    txtWaitLoops.Text = bWaitCount
                                End If
                                ' With calibration on, indexes whose integer quotient by bScanChan
                                ' is 1 are not displayed; all others go to box i Mod bScanChan.
                                If (((i \ bScanChan) = 1) And (chkCalScan.Checked = True)) Then
                                Else
                                    scanChanVolts(i Mod bScanChan).Text = Format(dblVoltage, "#####.000000")
                                    scanChanDig(i Mod bScanChan).Text = bDiginBuff(i)
                                    ' Forces an immediate repaint, since the loop holds the UI
                                    ' thread and normal painting waits for DoEvents.
                                    scanChanVolts(i Mod bScanChan).Update()
                                    scanChanDig(i Mod bScanChan).Update()
                                    ' Lets a Stop click handled by the DoEvents above abandon the
                                    ' rest of the fetched points.
                                    If (fScanRunning = False) Then Exit For
                                End If
                            End If
                        Next
                    End If
                End If
            End While

            ' Reached only after the loop sees fScanRunning cleared; the trailing arguments are
            ' passed as 0.
            bRetVal = DLL_EndScan_DIO(usCurDevID, 0, 0, 0)
            fScanRunning = False

            ' Replaces the message box text instead of appending to it.
            Msgs.Text = "scan stopped" & vbCrLf
            btnScan.Enabled = True
            chkCalScan.Enabled = True
            comboRate.Enabled = True
            lblRate.Enabled = True
            comboScanChans.Enabled = True
            lblScanChans.Enabled = True
            btnConnect.Enabled = True
            btnExit.Enabled = True

            btnScanStop.Enabled = False
            btnScan.Focus()
            System.Windows.Forms.Application.DoEvents()
        Else
            Msgs.Text = Msgs.Text & "failed to start scan" & vbCrLf
            fScanRunning = False
        End If
        Msgs.Text = Msgs.Text & "exiting scanning" & vbCrLf
        ' Pause is turned off on both the success and the failure paths.
        btnPause.Enabled = False
    End Sub

    ''' <summary>
    ''' Only clears fScanRunning; btnScan_Click's loop notices it after its next DoEvents, then
    ''' calls DLL_EndScan_DIO and restores the controls.
    ''' </summary>
    Private Sub btnScanStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScanStop.Click
        'both reset scan flag and to return 
        If (fScanRunning = True) Then
            Msgs.Text = "Stopping scan - please wait...." & vbCrLf
            btnScanStop.Enabled = False
            System.Windows.Forms.Application.DoEvents()
            fScanRunning = False
        End If
    End Sub

    Private Sub btnStopScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'both reset scan flag and to return 
        If (fScanRunning = True) Then
            Msgs.Text = "Stopping scan - please wait...." & vbCrLf
            btnScanStop.Enabled = False
            System.Windows.Forms.Application.DoEvents()
            fScanRunning = False
        End If
    End Sub

    Private Sub comboMainChan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboMainChan.SelectedIndexChanged
        Dim bVal As Byte
        Dim bRetVal As Byte

        ' SP_SendChan writes a digital-input byte into bVal; neither that byte nor bRetVal is
        ' displayed or checked.
        bRetVal = SP_SendChan(usCurDevID, CType(comboMainChan.Text, Byte), bVal)
    End Sub

#End Region

#Region "form load functions"

    '==================================================================================================================
    '
    'initial load functions
    '
    '==================================================================================================================

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The control arrays are filled here before any channel, calibration or scan handler can
        ' index them.
        fSignedOn = False
        fScanRunning = False

        'enter each scan channel and data box value into array for easier access
        scanChanVolts(0) = txtVolts0
        scanChanVolts(1) = txtVolts1
        scanChanVolts(2) = txtVolts2
        scanChanVolts(3) = txtVolts3
        scanChanVolts(4) = txtVolts4

        scanChanVolts(5) = txtVolts5
        scanChanVolts(6) = txtVolts6
        scanChanVolts(7) = txtVolts7

        'enter each scan channel and data box value into array for easier access
        scanChanDig(0) = txtDig0
        scanChanDig(1) = txtDig1
        scanChanDig(2) = txtDig2
        scanChanDig(3) = txtDig3
        scanChanDig(4) = txtDig4

        scanChanDig(5) = txtDig5
        scanChanDig(6) = txtDig6
        scanChanDig(7) = txtDig7

        scanChanLabels(0) = lblChan0
        scanChanLabels(1) = lblChan1
        scanChanLabels(2) = lblChan2
        scanChanLabels(3) = lblChan3
        scanChanLabels(4) = lblChan4

        scanChanLabels(5) = lblChan5
        scanChanLabels(6) = lblChan6
        scanChanLabels(7) = lblChan7

        lblScanChans.Enabled = False

        ' Device 0 stays current until btnConnect_Click reads txtDevID.
        usCurDevID = 0

        fScanPause = False
    End Sub

#End Region

#Region "exit function"

    ''' <summary>
    ''' While a scan runs, this waits in a DoEvents loop until fScanRunning is cleared, which in the
    ''' shown code happens in btnScanStop_Click and at the end of btnScan_Click.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If fScanRunning Then
            Msgs.Text = Msgs.Text & "stopping scan - WAIT" & vbCrLf

            System.Windows.Forms.Application.DoEvents()  'process events to halt scan
            Do Until (fScanRunning = False) 'wait until main scan stops
                System.Windows.Forms.Application.DoEvents()
            Loop
        End If

        fScanRunning = False
        ' Closes whichever form is active through Form.ActiveForm rather than Me.
        Form.ActiveForm.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the display in step with the chosen channel count: boxes from that count upward are
    ''' cleared, all are disabled, then the first N are enabled, e.g. choosing 3 enables slots 0 to
    ''' 2. Slot 7 then follows the calibration checkbox.
    ''' </summary>
    Private Sub comboScanChans_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboScanChans.SelectedIndexChanged
        Dim bChanCnt As Byte    'total number channels scanned - passed as argument to DLL

        ' Converts the combo text to Byte, so text that isn't a number from 0 to 255 throws.
        bChanCnt = CType(comboScanChans.Text, Byte)

        Dim bChanLoopEnd As Byte

        For bChanLoopEnd = bChanCnt To comboScanChans.Items.Count - 1
            scanChanVolts(bChanLoopEnd).Text = ""
            scanChanDig(bChanLoopEnd).Text = ""
        Next bChanLoopEnd

        For bChanLoopEnd = 0 To comboScanChans.Items.Count - 1
            scanChanVolts(bChanLoopEnd).Enabled = False
            scanChanDig(bChanLoopEnd).Enabled = False
            scanChanLabels(bChanLoopEnd).Enabled = False
        Next bChanLoopEnd

        For bChanLoopEnd = 0 To CType(comboScanChans.Text, Double) - 1
            scanChanVolts(bChanLoopEnd).Enabled = True
            scanChanDig(bChanLoopEnd).Enabled = True
            scanChanLabels(bChanLoopEnd).Enabled = True
        Next bChanLoopEnd

        ' Calibration overrides whatever the loops above did to slot 7.
        If (chkCalScan.Checked = True) Then
            scanChanVolts(7).Text = ""
            scanChanDig(7).Text = ""
            'always enabled for cal scan
            scanChanVolts(7).Enabled = True
            scanChanDig(7).Enabled = True
            scanChanLabels(7).Enabled = True
        Else
            scanChanVolts(7).Enabled = False
            scanChanDig(7).Enabled = False
            scanChanLabels(7).Enabled = False
        End If
    End Sub
    Private Sub comboRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboRate.SelectedIndexChanged
        Dim dblRate As Double

        ' Changes made before sign-on aren't sent; btnScan_Click reads comboRate.Text directly
        ' when a scan starts.
        If (fSignedOn = False) Then
        Else
            ' PanelWait is moved to (12, 100) while the rate is sent and back to (16, 286)
            ' afterwards; the SP_SendRate return value isn't checked.
            PanelWait.Location = New System.Drawing.Point(12, 100)
            Msgs.Text = "Sending rate - wait. . ." & vbCrLf
            System.Windows.Forms.Application.DoEvents()
            dblRate = CType(comboRate.Text, Double)
            SP_SendRate(dblRate, usCurDevID)
            PanelWait.Location = New System.Drawing.Point(16, 286)
            Msgs.Text = Msgs.Text & "Rate sent" & vbCrLf
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Same enable logic as comboScanChans_SelectedIndexChanged, except that only the first N boxes
    ''' are cleared and, with calibration on, only the slot 7 voltage box.
    ''' </summary>
    Private Sub chkCalScan_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCalScan.CheckStateChanged
        Dim bChanLoopEnd As Byte
        For bChanLoopEnd = 0 To comboScanChans.Items.Count - 1
            scanChanVolts(bChanLoopEnd).Enabled = False
            scanChanDig(bChanLoopEnd).Enabled = False
            scanChanLabels(bChanLoopEnd).Enabled = False
        Next bChanLoopEnd

        For bChanLoopEnd = 0 To CType(comboScanChans.Text, Double) - 1
            scanChanVolts(bChanLoopEnd).Enabled = True
            scanChanDig(bChanLoopEnd).Enabled = True
            scanChanLabels(bChanLoopEnd).Enabled = True
        Next bChanLoopEnd
        For bChanLoopEnd = 0 To CType(comboScanChans.Text, Double) - 1
            scanChanVolts(bChanLoopEnd).Text = ""
            scanChanDig(bChanLoopEnd).Text = ""
        Next bChanLoopEnd
        If (chkCalScan.Checked = True) Then
            scanChanVolts(7).Text = ""
            'always enabled for cal scan
            scanChanVolts(7).Enabled = True
            scanChanDig(7).Enabled = True
            scanChanLabels(7).Enabled = True
        Else
            scanChanVolts(7).Enabled = False
            scanChanDig(7).Enabled = False
            scanChanLabels(7).Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only flips fScanPause and the button's look; the scan loop reads the flag on its next pass.
    ''' The paused-state text set here differs from the "pause data read" text set when a scan
    ''' starts.
    ''' </summary>
    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
        'set stop flag
        If fScanPause Then
            btnPause.BackColor = Drawing.Color.FromName("Control")
            fScanPause = False
            btnPause.Text = "pause scan read"
        Else
            btnPause.BackColor = Drawing.Color.FromArgb(255, 200, 200)
            fScanPause = True
            btnPause.Text = "data read paused"
        End If
    End Sub

    Private Sub chkCalScan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCalScan.CheckedChanged
    End Sub

End Class
