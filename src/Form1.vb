' Shows a person who has stopped smoking how long ago they stopped, along with figures derived
' from that time: money saved, cigarettes not smoked, extra life, and five health indicators plus
' a bar that move down or grow. Form1_Resize records the screen shape in the Orient flags. Load
' reads those flags to pick one of three fixed layouts, then takes the stop time, packet price and
' daily count from a text file in \Windows when its stored key matches, and otherwise falls back
' to the current minute, 3 and 10. Each timer tick adds 0.2 seconds to the elapsed count and calls
' the tick routine for the current shape, which rewrites every label and repositions the pictures.
' One soft key changes its caption to act as Exit, Register or Save, and both the register and
' settings paths persist values through the same file writer.
Imports System.IO

Public Class Form1

    Dim strInitialDirectory As String
    ''' <summary>
    ''' Holds the screen-shape flags that Form1_Resize sets and that Load, SetupIndicatorImages and
    ''' the timer read; as a structure field it is a value held directly by the form, and all its
    ''' flags start False.
    ''' </summary>
    Dim Orientation As New Orient
    Dim flg_NASTY_VERSION As Boolean

    ''' <summary>
    ''' Windows CE process launcher from Coredll, used by mnuHelp_Click to open the help page; every
    ''' pointer argument there is IntPtr.Zero and the Int32 result is not examined.
    ''' </summary>
    Public Declare Function CreateProcess Lib "Coredll" (ByVal pszImageName As String, ByVal pszCmdLine As String, _
    ByVal psaProcess As IntPtr, ByVal psaThread As IntPtr, _
    ByVal fInheritHandles As Boolean, ByVal fdwCreate As Int32, _
    ByVal pvEnvironment As IntPtr, ByVal pszCurDir As IntPtr, _
    ByVal psiStartInfo As IntPtr, ByVal pProcInfo As IntPtr) _
    As Int32

    ''' <summary>
    ''' Entry point: Application.Run creates the form and runs its message loop until
    ''' Application.Exit is called from the Exit soft key or the form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


    ''' <summary>
    ''' The single soft key has no fixed job; its caption acts as a mode flag. MENU_REGISTER sets it
    ''' to "Register", mnuSettings_Click to "Save", and RegisterOK and SaveSettings put it back to
    ''' "Exit". If one of those caption strings is changed without changing the matching Case here,
    ''' the key silently does nothing.
    ''' </summary>
    Private Sub mnuVarious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVarious.Click
        Select Case mnuVarious.Text
            Case "Exit"
                Application.Exit()
            Case "Register"
                RegisterOK()
            Case "Save"
                SaveSettings()
        End Select
    End Sub


    ''' <summary>
    ''' Directory part of the executing assembly's CodeBase; recomputed on Load and on every Resize.
    ''' </summary>
    Dim strProgramDirectory As String
    Dim collNodeKeys As Collection
    ''' <summary>
    ''' The running assembly, used as the source of every embedded GIF that the layouts and
    ''' indicators load.
    ''' </summary>
    Dim ASM_GENERAL As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
    ''' <summary>
    ''' Reused for each resource stream that feeds a new Bitmap; after any layout or indicator setup
    ''' it refers only to the stream opened last.
    ''' </summary>
    Dim STREAM_GENERAL As IO.Stream
    ''' <summary>
    ''' When True, Load marks the copy registered and writes the registration file on first run
    ''' without any key entry; as a field it starts False.
    ''' </summary>
    Dim flgFULL_VERSION_NO_REGKEY_REQUIRED As Boolean
    Dim PERSISTENT_BITMAP_Main As Bitmap
    Dim objDisplayBitmap_Main As Bitmap
    Dim objDisplay_Main As Graphics

    ''' <summary>
    ''' True when the key in the file, or the key typed on the register panel, matches
    ''' Security.Key_Required_To_Register. It gates the Settings panel and decides whether Load
    ''' replaces the loaded values with defaults.
    ''' </summary>
    Dim flgMyLastCigaretteIsRegistered As Boolean
    ''' <summary>
    ''' Stop time to the whole minute; read from the registration file, edited in Settings, and
    ''' written back by CREATE_REG_FILE as separate hour, minute, day, month and year lines.
    ''' </summary>
    Dim datDateStopped As Date
    ''' <summary>
    ''' Elapsed seconds since datDateStopped. Load and Save_New_Settings seed it with DateDiff,
    ''' after which each tick adds 0.2 rather than re-reading the clock, so it tracks wall time only
    ''' while every tick really spans 0.2 seconds.
    ''' </summary>
    Dim curSecondsStoppedFor As Double
    Dim curDifInSeconds As Double
    ''' <summary>
    ''' Scratch remainder for the year/day/hour/minute breakdowns and for the fatality and
    ''' percentage formulas in the tick routines.
    ''' </summary>
    Dim dblResult As Double

    Public flgTrialMode As Boolean
    Dim myLng As Long
    Dim Counter As Integer
    Dim strDb As String
    Dim lngDb As Long
    Dim intNewIntVal As Integer
    Dim strNewStrVal As String
    Dim TableName As String, FieldString As String
    Dim i As Integer
    ''' <summary>
    ''' Cigarettes per day once smoked; 10 by default when unregistered, 1 to 100 through the
    ''' Settings combo.
    ''' </summary>
    Dim intSmokedPerDay As Long
    Dim datNow As Date
    Dim dblSaved As Double
    ''' <summary>
    ''' Price of one packet; every formula divides the daily count by 20 to turn cigarettes into
    ''' packets.
    ''' </summary>
    Dim dblPricePerPacket As Double
    ''' <summary>
    ''' Extra life in seconds; storing the Double formula in this Long rounds it to a whole second.
    ''' </summary>
    Dim intLifeIcrease As Long
    ''' <summary>
    ''' intY, intD, intH, intM and intS hold the truncated parts of the latest breakdown as Doubles.
    ''' Each tick overwrites them twice, and the indicator and bar code reads the second set, taken
    ''' from elapsed time.
    ''' </summary>
    Dim intY As Double
    Dim intD As Double
    Dim intH As Double
    Dim intM As Double
    Dim intS As Double
    Dim intBarHeight As Double
    Dim strWarning As String
    Dim intPos As Integer

    ''' <summary>
    ''' Order matters here. The layout is applied before SetupIndicatorImages, IS_MLC_REGISTERED
    ''' runs before the defaults so they apply only when no valid file was read, and datDateStopped
    ''' must be final before the elapsed seconds are taken and before CREATE_REG_FILE writes it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        strProgramDirectory = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase)
        lblPurchaseWebsite.Text = "www.NorlarixMobileSolutions.example"
        lblPurchaseWebsite2.Text = lblPurchaseWebsite.Text

        ' When none of the three QVGA flags is set, for example when Resize only set VGA, the Else
        ' branch falls back to the landscape layout.
        If Orientation.PortraitQVGA Then
            FormatScreen_Portrait()
        ElseIf Orientation.SquareQVGA Then
            FormatScreen_Square()
        Else
            FormatScreen_Landscape()
        End If

        SetupIndicatorImages()
        ' Sets the registered flag and, on a key match, loads datDateStopped, dblPricePerPacket
        ' and intSmokedPerDay from the file.
        IS_MLC_REGISTERED()

        Dim datSessionStart As Date
        If flgMyLastCigaretteIsRegistered = False Then
            ' Day("01/03/2002") returns 1 when the current culture parses dates day-first and 3
            ' when it parses month-first, so this chooses the part order for the text that CDate
            ' parses. IS_MLC_REGISTERED and Save_New_Settings repeat the same test.
            If Day("01/03/2002") = 1 Then
                ' Rebuilding Now from its parts with ":00" drops the seconds. Starting at 10:15:42
                ' gives a stop time of 10:15:00, so the elapsed count begins at 42.
                datDateStopped = CDate(Day(Now) & "/" & Month(Now) & "/" & Year(Now) & " " & Hour(Now) & ":" & Minute(Now) & ":00")
            Else
                datDateStopped = CDate(Month(Now) & "/" & Day(Now) & "/" & Year(Now) & " " & Hour(Now) & ":" & Minute(Now) & ":00")
            End If

            ' Unregistered defaults: 10 cigarettes a day is half a packet, so at 3 a packet the
            ' daily saving is 1.50.
            dblPricePerPacket = 3
            intSmokedPerDay = 10
        End If

        curDifInSeconds = 0
        datSessionStart = Now
        ' DateDiff with "s" gives whole seconds from the stop time to the session start; the tick
        ' routines carry on from this value.
        curDifInSeconds = DateDiff("s", datDateStopped, datSessionStart)
        curSecondsStoppedFor = curDifInSeconds

        ' Called only once, at load, so the day-of-month warning stays the same if the program is
        ' left running past midnight.
        GetMessage()

        ' Cleared so that no designer text shows before the first tick fills these labels.
        lblSaved.Text = ""
        lblLifeExpectancy.Text = ""
        lblNotSmoked.Text = ""
        lblNotSmokedFor.Text = ""
        lblHeart.Text = ""
        lblLung.Text = ""
        lblFatalities.Text = ""

        ' The settings combos stay disabled until the Settings panel is opened.
        DisableSettingsControls()

        ' In the full-version case the current minute and the default price and count are written
        ' to the file, so later starts read them back through IS_MLC_REGISTERED as a registered
        ' copy.
        If flgFULL_VERSION_NO_REGKEY_REQUIRED = True Then
            If flgMyLastCigaretteIsRegistered = False Then
                CREATE_REG_FILE()
                flgMyLastCigaretteIsRegistered = True
            End If
        End If

        ' From here on the timer drives every display update through one of the three tick
        ' routines.
        timTimer.Enabled = True

        picBar.Visible = True
        picI1.Visible = True
        picI2.Visible = True
        picI3.Visible = True
        picI4.Visible = True
        picI5.Visible = True

    End Sub

    ''' <summary>
    ''' Opens the register panel only for an unregistered copy; a registered one just gets a
    ''' confirmation box.
    ''' </summary>
    Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click

        If flgMyLastCigaretteIsRegistered Then
            MsgBox("Already registered. Thank you.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Register")
        Else
            MENU_REGISTER()
        End If

    End Sub


    ''' <summary>
    ''' Moves the register panel and its picture to the form origin and brings it to the front. The
    ''' soft key is switched to "Register" so the next press runs RegisterOK, and the main menu is
    ''' disabled so Settings cannot be opened on top of the panel.
    ''' </summary>
    Private Sub MENU_REGISTER()

        fraRegister.Left = 0
        fraRegister.Top = 0
        picRegScreen.Left = 0
        picRegScreen.Top = 0
        fraRegister.Visible = True
        fraRegister.BringToFront()

        ' Shows the value from Security.Get_ID on the panel for the user to quote when obtaining a
        ' key.
        lblSerial.Text = Security.Get_ID()
        mnuVarious.Text = "Register"
        mnuMenu.Enabled = False
        lblSerial.BringToFront()
        txtRegistrationCode.Visible = True
        txtRegistrationCode.Focus()

    End Sub

    ''' <summary>
    ''' Compares the typed code with Security.Key_Required_To_Register, ignoring case and trailing
    ''' spaces only, so "ABC  " matches "abc" but " abc" does not. On a match, the file is written
    ''' with the current stop time, price and count; for a copy unregistered at load these are the
    ''' load minute, 3 and 10. Either way the panel closes and the soft key returns to Exit.
    ''' </summary>
    Private Sub RegisterOK()

        Dim strKeyName_VERSION_MLC_My_Last_Cigarette As String = Security.Key_Required_To_Register()

        If RTrim(LCase(txtRegistrationCode.Text)) = RTrim(LCase(strKeyName_VERSION_MLC_My_Last_Cigarette)) Then
            flgMyLastCigaretteIsRegistered = True
            CREATE_REG_FILE()
            MsgBox("Thank you for registering.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Register")
        Else
            MsgBox("Invalid unlock key. Please purchase.", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Register")
        End If

        fraRegister.Visible = False
        txtRegistrationCode.Visible = False
        mnuVarious.Text = "Exit"
        mnuMenu.Enabled = True

    End Sub


    ''' <summary>
    ''' Places the five indicators in a row 38 pixels apart for the current shape and loads their
    ''' images. These tops are starting positions only, since every tick recomputes them. Portrait
    ''' and landscape share coordinates; square sits one pixel further right and four pixels higher.
    ''' </summary>
    Private Sub SetupIndicatorImages()

        If Orientation.PortraitQVGA = True Then
            picI1.Top = 63
            picI1.Left = 72
            picI2.Top = 63
            picI2.Left = 110
            picI3.Top = 63
            picI3.Left = 148
            picI4.Top = 63
            picI4.Left = 186
            picI5.Top = 63
            picI5.Left = 224
        End If

        If Orientation.SquareQVGA Then
            picI1.Top = 59
            picI1.Left = 73
            picI2.Top = 59
            picI2.Left = 111
            picI3.Top = 59
            picI3.Left = 149
            picI4.Top = 59
            picI4.Left = 187
            picI5.Top = 59
            picI5.Left = 225
        End If

        If Orientation.LandscapeQVGA = True Then
            picI1.Top = 63
            picI1.Left = 72
            picI2.Top = 63
            picI2.Left = 110
            picI3.Top = 63
            picI3.Left = 148
            picI4.Top = 63
            picI4.Left = 186
            picI5.Top = 63
            picI5.Left = 224
        End If

        ' Each indicator gets a Bitmap from its own newly opened resource stream, all of the same
        ' GIF, and picBar is then given a separate image.
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.Black.gif")
        picI1.Image = New Bitmap(STREAM_GENERAL)
        picI2.Image = New Bitmap(ASM_GENERAL.GetManifestResourceStream("MLC2007.Black.gif"))
        picI3.Image = New Bitmap(ASM_GENERAL.GetManifestResourceStream("MLC2007.Black.gif"))
        picI4.Image = New Bitmap(ASM_GENERAL.GetManifestResourceStream("MLC2007.Black.gif"))
        picI5.Image = New Bitmap(ASM_GENERAL.GetManifestResourceStream("MLC2007.Black.gif"))
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.NewBar.gif")
        picBar.Image = New Bitmap(STREAM_GENERAL)

    End Sub


    ''' <summary>
    ''' Dispatches on the shape flags. Form1_Resize keeps at most one of the three True at a time,
    ''' so at most one routine runs per tick. When none is set, as when only VGA was flagged, the
    ''' labels are not updated.
    ''' </summary>
    Private Sub timTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTimer.Tick

        If Orientation.PortraitQVGA Then
            ProcessPortraitTimerTick()
        End If

        If Orientation.SquareQVGA Then
            ProcessSquareTimerTick()
        End If

        If Orientation.LandscapeQVGA Then
            ProcessLandscapeTimerTick()
        End If


    End Sub


    ''' <summary>
    ''' Advances the elapsed count and recomputes every figure from it, intSmokedPerDay and
    ''' dblPricePerPacket. Only curSecondsStoppedFor accumulates, so new Settings values show on the
    ''' next tick. The square and landscape routines use the same formulas with their own pixel
    ''' geometry and number formats.
    ''' </summary>
    Private Sub ProcessPortraitTimerTick()

        ' This local shadows the field of the same name and is reused as scratch for several
        ' unrelated results below.
        Dim dblSaved As Double

        ' Each tick counts as 0.2 seconds no matter how much real time has passed.
        curSecondsStoppedFor = curSecondsStoppedFor + 0.2

        ' ****************************** My last cigarette ********************************
        ' Savings.
        ' ---------
        ' Precedes cigarettes.
        dblSaved = ((curSecondsStoppedFor / 86400) * (intSmokedPerDay / 20)) * dblPricePerPacket
        ' The value above is days stopped × packets per day × price. One day (86400 s) at 10 a day
        ' and 3 a packet gives 1 × 0.5 × 3 = 1.50; Int gives 1, which falls in 0–9, so two
        ' decimals are shown. From 1000 upward only whole units are shown; the first three cases
        ' format identically, and so do the last two.
        Select Case Int(dblSaved)
            Case 0 To 9
                ' Arguments are the decimal count, leading zero shown, no parentheses for
                ' negatives, and no digit grouping, so 12345 appears without a thousands
                ' separator.
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 10 To 99
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 100 To 999
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 1000 To 9999
                lblSaved.Text = FormatCurrency(dblSaved, 0, TriState.True, TriState.False, TriState.False)
            Case Else
                lblSaved.Text = FormatCurrency(dblSaved, 0, TriState.True, TriState.False, TriState.False)
        End Select

        ' Cigarettes not smoked = days × daily count; one day at 10 a day shows 10.0000.
        dblSaved = (curSecondsStoppedFor / 86400) * intSmokedPerDay
        lblNotSmoked.Text = FormatNumber(dblSaved, 4, TriState.True, TriState.False, TriState.False)

        ' Life Expectancy Increase.
        ' -------------------------

        ' Assumed average increase in life expectancy of 1 hour per day not smoked.
        ' So convert increase into y,d,h,m and s...


        intLifeIcrease = ((curSecondsStoppedFor / 86400) * intSmokedPerDay) * 6 * 60

        ' ************* Convert into years, days, hours, mins *****************
        dblResult = intLifeIcrease
        ' The extra life computed above is cigarettes not smoked × 6 × 60, i.e. 360 seconds per
        ' cigarette, so 10 cigarettes give 3600 s. Each step keeps the whole units with Fix and
        ' subtracts them, using 365-day years: 3600 becomes 0 yrs, 0 days, 1 hr, 0 mins. Seconds
        ' are computed but not shown in this layout.
        intY = Fix(dblResult / (365 * 86400))
        dblResult = dblResult - (intY * (365 * 86400))
        intD = Fix(dblResult / (86400))
        dblResult = dblResult - (intD * 86400)
        intH = Fix(dblResult / (3600))
        dblResult = dblResult - (intH * 3600)
        intM = Fix(dblResult / (60))
        dblResult = dblResult - (intM * 60)
        intS = Fix(dblResult)
        lblLifeExpectancy.Text = "Extra " & intY & " yrs, " & intD & " days, " & intH & " hrs and " & intM & " mins"

        ' ******** Not Smoked For ***********
        dblResult = curSecondsStoppedFor
        ' The same breakdown applied to elapsed time: 90061 s gives 1 day, a remainder of 3661
        ' gives 1 hour, then 61 gives 1 minute and 1 second. The indicator and bar code below
        ' reads these intY, intD and intH values, so this block must stay after the
        ' life-expectancy block.
        intY = Fix(dblResult / (365 * 86400))
        dblResult = dblResult - (intY * (365 * 86400))
        intD = Fix(dblResult / (86400))
        dblResult = dblResult - (intD * 86400)
        intH = Fix(dblResult / (3600))
        dblResult = dblResult - (intH * 3600)
        intM = Fix(dblResult / (60))
        dblResult = dblResult - (intM * 60)
        intS = Fix(dblResult)
        lblNotSmokedFor.Text = "Non Smoker: " & intY & "y, " & intD & "d, " & intH & "h, " & intM & "m"

        ' **************************************** Health Indicator Images ***************************************
        ' ********************************************************************************************************

        ' Cancer
        If ((intY * 365) + intD) > 84 Then
            ' Each indicator slides down from Top 74 to 171 (97 pixels) in proportion to time
            ' stopped over its own span, here 84 whole days. At 42 days, Top = 74 + 0.5 × 97 =
            ' 122.5, rounded when stored in the integer Top. At exactly 84 days the formula
            ' already gives 171, so the cap continues smoothly.
            picI1.Top = 171
        Else
            picI1.Top = 74 + ((((intY * 365) + intD) / 84) * 97)
        End If

        ' Gangrene
        If ((intY * 365) + intD) > 3650 Then 'max we're looking for after 10 yrs
            ' Span of 3650 days; after one year, Top = 74 + 0.1 × 97 ≈ 83.7.
            picI2.Top = 171
        Else
            picI2.Top = 74 + ((((intY * 365) + intD) / 3650) * 97)
        End If
        ' 
        'Stroke
        If ((intY * 365 * 24) + (intD * 24) + intH) > 24 Then ' max we're after after 24 hours
            ' The span is measured in whole hours: years and days are converted to hours and intH
            ' is added. At 6 hours, Top = 74 + 0.25 × 97 ≈ 98.
            picI3.Top = 171
        Else
            picI3.Top = 74 + ((((intY * 365 * 24) + (intD * 24) + intH) / 24) * 97)
        End If

        ' Heart Attack
        If ((intY * 365) + intD) > 70 Then ' max we're after after 10 weeks
            ' Span of 70 whole days; at 35 days the indicator is halfway, near Top 122.
            picI4.Top = 171
        Else
            picI4.Top = 74 + ((((intY * 365) + intD) / 70) * 97)
        End If

        'Hardening Artery
        If ((intY * 365 * 24) + (intD * 24) + intH) > 48 Then ' max we're after after 48 hours
            ' Span of 48 whole hours, so this indicator moves at half the rate of the 24-hour one
            ' above.
            picI5.Top = 171
        Else
            picI5.Top = 74 + ((((intY * 365 * 24) + (intD * 24) + intH) / 48) * 97)
        End If


        ' ---------------------------------------------------------------------------------------
        ' 'Lives lost
        ' USA: 100,000 deaths/yr = 11.4 / hr.
        ' AUSTRALIA 15,000 deaths/year (2000 figure = 15,000, so lets take 1 death per hour)
        ' Approximatly 11 deaths smoking related per hour worldwide.

        dblResult = curSecondsStoppedFor
        ' Elapsed seconds times a fixed rate of 0.110984 per second; one hour (3600 s) gives about
        ' 399.54.
        dblSaved = (dblResult) * .110984

        ' Two decimals up to 9,999,999 and whole numbers above that; the square and landscape
        ' routines switch at 1000 instead.
        Select Case Int(dblSaved)
            Case 0 To 9999999
                lblFatalities.Text = FormatNumber(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case Else
                lblFatalities.Text = FormatNumber(dblSaved, 0, TriState.True, TriState.False, TriState.False)
        End Select


        dblResult = curSecondsStoppedFor
        ' Falls linearly from 99.9% at zero seconds to 0% at 3.20616E+08 seconds and is then held
        ' at 0; at half that time, 1.60308E+08 s, it shows 49.95%.
        dblSaved = (((3.20616E+08 - dblResult) / 3.20616E+08) * 100) * 0.999
        If dblSaved < 0 Then dblSaved = 0
        lblHeart.Text = FormatNumber(dblSaved, 4, TriState.True, TriState.False, TriState.False) & "%"

        ' Starts at 99.95% and falls at half the slope of the heart figure, reaching 50% at
        ' 3.20616E+08 seconds; the clamp to 0 only takes effect after roughly twice that time.
        dblSaved = 50 + ((((3.20616E+08 - dblResult) / 3.20616E+08) * 50) * 0.999)
        If dblSaved < 0 Then
            dblSaved = 0
        End If

        lblLung.Text = FormatNumber(dblSaved, 4, TriState.True, TriState.False, TriState.False) & "%"

        ' 320,616,000 seconds 320.616 million seconds life expectancy = 100,000 days
        'MsgBar

        picBar.Left = 17
        ' The bar grows upward with its bottom fixed at pixel 192, and its height is days/10000 of
        ' 112. At 5000 days the height is 56 and Top is 136. From 10000 days it stays full, at Top
        ' 80 and Height 112.
        If ((intY * 365) + intD) / 10000 * 112 < 112 Then

            picBar.Top = 192 - ((((intY * 365) + intD) / 10000) * 112)
            picBar.Height = ((((intY * 365) + intD) / 10000) * 112)

        Else
            picBar.Top = 80
            picBar.Height = 112
        End If


        ' Shows all five indicators again whenever picI1 is hidden; Load has already made them
        ' visible, so this only acts if picI1 is hidden later.
        If picI1.Visible = False Then
            picI2.Visible = True
            picI4.Visible = True
            picI3.Visible = True
            picI5.Visible = True
            picI1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Picks a fixed warning by day of the month and shows it through DisplayWarning. Every value
    ''' Day can return, 1 to 31, has a case, so lblMessage is always set. Days 3 and 11 show the
    ''' same text.
    ''' </summary>
    Sub GetMessage()

        Select Case Day(Now)
            Case 1
                DisplayWarning("Smoking causes most cancers!")
            Case 2
                DisplayWarning("Smoking causes tooth loss.")
            Case 3
                DisplayWarning("Smoking is a drug addiction!")
            Case 4
                DisplayWarning("Smoking = Breathlessness")
            Case 5
                DisplayWarning("Smoking = Heart Disease")
            Case 6
                DisplayWarning("Smoking = Hardened Arteries")
            Case 7
                DisplayWarning("Smoking = Amputations")
            Case 8
                DisplayWarning("Smoking = Lung Disease")
            Case 9
                DisplayWarning("Smokers die young.")
            Case 10
                DisplayWarning("Smoking makes your clothes smell.")
            Case 11
                DisplayWarning("Smoking is a drug addiction!")
            Case 12
                DisplayWarning("Smoking = Impotency")
            Case 13
                DisplayWarning("Smoking thins your skin.")
            Case 14
                DisplayWarning("Smoking = Premature Wrinkling")
            Case 15
                DisplayWarning("Smoking = Risk of Going Blind")
            Case 16
                DisplayWarning("Smoking makes your breath stink!")
            Case 17
                DisplayWarning("Smoking = Lots of Time in Hospital")
            Case 18
                DisplayWarning("Smoking = Smoke , Stubbs and Ash")
            Case 19
                DisplayWarning("Smoking = Dying Breed")
            Case 20
                DisplayWarning("Smoking is NOT enjoyable!")
            Case 21
                DisplayWarning("Smoking = Bowel Cancer")
            Case 22
                DisplayWarning("Smoking = Chest Pains")
            Case 23
                DisplayWarning("Smoking = Painful Angina")
            Case 24
                DisplayWarning("Smoking = Lingering Death")
            Case 25
                DisplayWarning("Smoking = Always Tired")
            Case 26
                DisplayWarning("Smoking = Harms Unborn Child")
            Case 27
                DisplayWarning("Smoking = Pins and Needles")
            Case 28
                DisplayWarning("Smoking = Bad Circulation")
            Case 29
                DisplayWarning("Smoking = Inactive Life")
            Case 30
                DisplayWarning("Smoking = Wheezing and Coughing")
            Case 31
                DisplayWarning("The cravings DO go away!")
        End Select

    End Sub


    ''' <summary>
    ''' Public entry point for setting the warning text shown at the bottom of the main screen.
    ''' </summary>
    Public Sub DisplayWarning(ByVal strString As String)

        lblMessage.Text = strString

    End Sub

    ''' <summary>
    ''' Reads the registration file one line at a time in the order CREATE_REG_FILE writes it: key,
    ''' hour, minute, day, month, year, price, daily count. The rest is read only when the first
    ''' line matches the required key. On a mismatch the reader is closed and the fields keep their
    ''' earlier values, which Load then replaces with defaults. A missing file just leaves the copy
    ''' unregistered.
    ''' </summary>
    Private Sub IS_MLC_REGISTERED()

        Dim strKeyName_KEY_Value As String
        Dim strKeyName_DATE_Day_Value As String
        Dim strKeyName_DATE_Month_Value As String
        Dim strKeyName_DATE_Year_Value As String
        Dim strKeyName_DATE_Hour_Value As String
        Dim strKeyName_DATE_Minute_Value As String
        Dim strKeyName_PRICE_Value As String
        Dim strKeyName_SMOKED_PER_DAY_Value As String


        ' Fixed device path in the \Windows folder, shared with CREATE_REG_FILE.
        If IO.File.Exists("\Windows\MLCReg2007.txt") Then
            Dim oFileReader As StreamReader
            Dim X As Object
            oFileReader = File.OpenText("\Windows\MLCReg2007.txt")
            X = oFileReader.ReadLine
            strKeyName_KEY_Value = X
            Dim strKeyName_VERSION_MLC_My_Last_Cigarette As String = Security.Key_Required_To_Register()
            ' Ignores case and trailing spaces on both sides, the same rule RegisterOK applies to
            ' typed codes.
            If LCase(RTrim(strKeyName_VERSION_MLC_My_Last_Cigarette)) = LCase(RTrim(strKeyName_KEY_Value)) Then
                flgMyLastCigaretteIsRegistered = True
            Else
                flgMyLastCigaretteIsRegistered = False
                oFileReader.Close()
                oFileReader = Nothing
                Exit Sub
            End If

            X = oFileReader.ReadLine
            strKeyName_DATE_Hour_Value = X

            X = oFileReader.ReadLine
            strKeyName_DATE_Minute_Value = X

            X = oFileReader.ReadLine
            strKeyName_DATE_Day_Value = X

            X = oFileReader.ReadLine
            strKeyName_DATE_Month_Value = X

            X = oFileReader.ReadLine
            strKeyName_DATE_Year_Value = X

            ' The stored parts are put back together in the culture's order before CDate parses
            ' them, with no seconds, so the result falls on a whole minute.
            If Day("01/03/2002") = 1 Then
                datDateStopped = CDate(strKeyName_DATE_Day_Value & "/" & strKeyName_DATE_Month_Value & "/" & strKeyName_DATE_Year_Value & " " & strKeyName_DATE_Hour_Value & ":" & strKeyName_DATE_Minute_Value)
            Else
                datDateStopped = CDate(strKeyName_DATE_Month_Value & "/" & strKeyName_DATE_Day_Value & "/" & strKeyName_DATE_Year_Value & " " & strKeyName_DATE_Hour_Value & ":" & strKeyName_DATE_Minute_Value)
            End If

            X = oFileReader.ReadLine
            strKeyName_PRICE_Value = X

            ' The trimmed text converts implicitly to Double using the current culture.
            ' CREATE_REG_FILE writes it with CStr in the culture then in effect, so the value
            ' reads back unchanged while the culture stays the same between runs.
            dblPricePerPacket = RTrim(strKeyName_PRICE_Value)

            X = oFileReader.ReadLine
            strKeyName_SMOKED_PER_DAY_Value = X

            ' The trimmed text converts implicitly to the Long count.
            intSmokedPerDay = RTrim(strKeyName_SMOKED_PER_DAY_Value)

            oFileReader.Close()
            oFileReader = Nothing

        Else
            flgMyLastCigaretteIsRegistered = False
        End If


    End Sub

    ''' <summary>
    ''' Replaces the registration file with the required key and the current settings, one value per
    ''' line in the order IS_MLC_REGISTERED reads them. The key written is the one from
    ''' Security.Key_Required_To_Register, not the text the user typed. Any exception from the
    ''' delete is swallowed so the write is still attempted; a failing create or write is reported
    ''' in a message box.
    ''' </summary>
    Private Sub CREATE_REG_FILE()

        Dim oFileWriter As StreamWriter
        Try
            File.Delete("\Windows\MLCReg2007.txt")
        Catch exp As Exception
        End Try

        Try
            oFileWriter = File.CreateText("\Windows\MLCReg2007.txt")
            Dim strKeyName_VERSION_MLC_My_Last_Cigarette As String = Security.Key_Required_To_Register()
            oFileWriter.WriteLine(strKeyName_VERSION_MLC_My_Last_Cigarette)
            ' Date parts are written as separate numbers so the reader can reassemble them in
            ' whatever order its culture parses.
            oFileWriter.WriteLine(CStr(Hour(datDateStopped)))
            oFileWriter.WriteLine(CStr(Minute(datDateStopped)))
            oFileWriter.WriteLine(CStr(Day(datDateStopped)))
            oFileWriter.WriteLine(CStr(Month(datDateStopped)))
            oFileWriter.WriteLine(CStr(Year(datDateStopped)))
            oFileWriter.WriteLine(CStr(dblPricePerPacket))
            oFileWriter.WriteLine(CStr(intSmokedPerDay))
            oFileWriter.Close()
            oFileWriter = Nothing
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only a registered copy can open Settings. The combos are enabled and filled from the current
    ''' values before the panel is shown, then the soft key becomes Save and the main menu is
    ''' disabled until SaveSettings runs.
    ''' </summary>
    Private Sub mnuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettings.Click
        If flgMyLastCigaretteIsRegistered = False Then
            MsgBox("Please purchase at " & lblPurchaseWebsite.Text & " to enable personalisation. Thank you.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Settings")
        Else
            fraSettings.Left = 0
            fraSettings.Top = 0
            picSettings.Left = 0
            picSettings.Top = 0

            EnableSettingsControls()
            SetupComboBoxes()
            fraSettings.Visible = True
            fraSettings.BringToFront()
            mnuVarious.Text = "Save"
            mnuMenu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The panel is closed and the soft key restored before Save_New_Settings validates. A rejected
    ''' date therefore still closes the panel, and the earlier values stay in force.
    ''' </summary>
    Private Sub SaveSettings()

        fraSettings.Visible = False
        mnuVarious.Text = "Exit"
        mnuMenu.Enabled = True
        Save_New_Settings()
        DisableSettingsControls()

    End Sub


    ''' <summary>
    ''' Fills each combo so an item's index follows directly from its value, then selects the
    ''' current setting; a value with no matching item leaves index 0. cmbHours and cmbMinutes are
    ''' neither cleared nor filled here, so their existing items must run 0–23 and 0–59 in order for
    ''' the index to equal the hour or minute.
    ''' </summary>
    Private Sub SetupComboBoxes()

        Dim i As Integer
        Dim idbl As Double
        Dim intSelectedDayIndex As Integer
        Dim intSelectedMonthIndex As Integer
        Dim intSelectedYearIndex As Integer
        Dim intSelectedSmokedPerDayIndex As Integer
        Dim intSelectedPricePerPacketIndex As Integer
        Dim intSelectedHoursIndex As Integer
        Dim intSelectedMinutesIndex As Integer

        cmbDay.Items.Clear()
        cmbMonth.Items.Clear()
        cmbYear.Items.Clear()
        cmbNoSmokedPerDay.Items.Clear()
        cmbPricePerPacket.Items.Clear()

        For i = 0 To 23
            If Hour(datDateStopped) = i Then
                intSelectedHoursIndex = i
            End If
        Next

        cmbHours.SelectedIndex = intSelectedHoursIndex

        For i = 0 To 59
            If Minute(datDateStopped) = i Then
                intSelectedMinutesIndex = i
            End If
        Next

        cmbMinutes.SelectedIndex = intSelectedMinutesIndex

        ' Day n sits at index n − 1, so the 15th selects index 14.
        For i = 1 To 31
            cmbDay.Items.Add(CStr(i))
            If Day(datDateStopped) = i Then
                intSelectedDayIndex = i - 1
            End If
        Next

        cmbDay.SelectedIndex = intSelectedDayIndex

        For i = 1 To 12
            cmbMonth.Items.Add(CStr(i))
            If Month(datDateStopped) = i Then
                intSelectedMonthIndex = i - 1
            End If
        Next

        cmbMonth.SelectedIndex = intSelectedMonthIndex

        ' Years 1941 to the current year.
        For i = 1 To Year(Now) - 1940
            ' Years run from 1941 to the current year, with index = year − 1941, so 2005 selects
            ' index 64. A stop year before 1941 matches nothing and leaves 1941 selected.
            cmbYear.Items.Add(CStr(1940 + i))
            If Year(datDateStopped) = 1940 + i Then
                intSelectedYearIndex = i - 1
            End If
        Next

        cmbYear.SelectedIndex = intSelectedYearIndex

        ' Counts 1 to 100; the default 10 selects index 9.
        For i = 1 To 100
            cmbNoSmokedPerDay.Items.Add(CStr(i))
            If intSmokedPerDay = i Then
                intSelectedSmokedPerDayIndex = i - 1
            End If
        Next

        cmbNoSmokedPerDay.SelectedIndex = intSelectedSmokedPerDayIndex

        ' Prices run from 0.10 to 50.00 in steps of 0.10, shown with two decimals, with index =
        ' price × 10 − 1. The default 3 matches at idbl 30 and selects index 29. The match is an
        ' exact Double comparison, so a stored price that is not exactly one of these tenths, such
        ' as 3.25, selects 0.10.
        For idbl = 1 To 500 Step 1
            cmbPricePerPacket.Items.Add(FormatNumber(idbl / 10, 2, TriState.True, TriState.False, TriState.False))
            If dblPricePerPacket = idbl / 10 Then
                intSelectedPricePerPacketIndex = idbl - 1
            End If
        Next

        cmbPricePerPacket.SelectedIndex = intSelectedPricePerPacketIndex

    End Sub


    ''' <summary>
    ''' Builds the chosen time in the culture's day/month order with ":00" seconds and checks it
    ''' twice: IsDate rejects a date that does not exist, such as day 31 of month 2, and a positive
    ''' DateDiff from now rejects a future time. Only when both checks pass are the stop time, count
    ''' and price replaced, the elapsed count reset from the save time, and the file rewritten.
    ''' </summary>
    Private Sub Save_New_Settings()

        Dim datSaveTime As Date, strDateStopped As String

        If Day("01/03/2002") = 1 Then
            strDateStopped = cmbDay.Text & "/" & cmbMonth.Text & "/" & cmbYear.Text & " " & cmbHours.Text & ":" & cmbMinutes.Text & ":00"
        Else
            strDateStopped = cmbMonth.Text & "/" & cmbDay.Text & "/" & cmbYear.Text & " " & cmbHours.Text & ":" & cmbMinutes.Text & ":00"
        End If

        ' Checking IsDate first keeps CDate below from being handed text that cannot be parsed.
        If IsDate(strDateStopped) = False Then
            MsgBox("INVALID DATE ! The date you selected does not exist. Your settings have not been changed.", (vbExclamation + vbOKOnly), "Settings")
        Else
            datSaveTime = Now()
            If DateDiff(DateInterval.Second, datSaveTime, CDate(strDateStopped)) > 0 Then
                MsgBox("INVALID DATE ! The date you selected is in the future. Your settings have not been changed.", (vbExclamation + vbOKOnly), "Settings")
            Else
                datDateStopped = strDateStopped
                ' The combo texts convert implicitly. The price text came from FormatNumber with
                ' two decimals and no grouping, so "3.00" reads back as 3 in the same culture.
                intSmokedPerDay = RTrim(cmbNoSmokedPerDay.Text)
                dblPricePerPacket = RTrim(cmbPricePerPacket.Text)
                ' Resetting the counter here means the next tick continues from the new stop time
                ' rather than the old one.
                curDifInSeconds = DateDiff("s", datDateStopped, datSaveTime)
                curSecondsStoppedFor = curDifInSeconds
                CREATE_REG_FILE()
            End If
        End If

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click


        MsgBox("My Last Cigarette 2007 SP (C) 2007 Norlarix Mobile Solutions", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "About")

    End Sub

    ''' <summary>
    ''' Opens SPHelpMLC.htm from the program's own directory, passing the file path as the whole
    ''' command line to the browser through CreateProcess.
    ''' </summary>
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click


        Dim strPath As String
        strPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase)
        strPath = strPath & "\SPHelpMLC.htm"


        ' Success is not checked, so if the launch fails the user sees no message.
        CreateProcess("iexplore", strPath, IntPtr.Zero, IntPtr.Zero, False, 0, IntPtr.Zero, IntPtr.Zero, IntPtr.Zero, IntPtr.Zero)


    End Sub


    ''' <summary>
    ''' Toggles five settings combos; cmbHours and cmbMinutes are in neither this list nor
    ''' DisableSettingsControls.
    ''' </summary>
    Private Sub EnableSettingsControls()
        cmbNoSmokedPerDay.Enabled = True
        cmbPricePerPacket.Enabled = True
        cmbDay.Enabled = True
        cmbMonth.Enabled = True
        cmbYear.Enabled = True
    End Sub

    Private Sub DisableSettingsControls()
        cmbNoSmokedPerDay.Enabled = False
        cmbPricePerPacket.Enabled = False
        cmbDay.Enabled = False
        cmbMonth.Enabled = False
        cmbYear.Enabled = False
    End Sub

    ''' <summary>
    ''' Classifies the primary screen. If either side is 480 pixels or more, only VGA is set and the
    ''' method returns without touching the three QVGA flags. Otherwise comparing width with height
    ''' sets exactly one of landscape, portrait or square True and the other two False: 320×240 is
    ''' landscape, 240×320 portrait, 240×240 square.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        strProgramDirectory = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase)
        If (Screen.PrimaryScreen.Bounds.Width >= 480) Or (Screen.PrimaryScreen.Bounds.Height >= 480) Then
            Orientation.VGA = True
            Exit Sub
        End If
        If Screen.PrimaryScreen.Bounds.Width > Screen.PrimaryScreen.Bounds.Height Then
            Orientation.LandscapeQVGA = True
            Orientation.PortraitQVGA = False
            Orientation.SquareQVGA = False
        ElseIf Screen.PrimaryScreen.Bounds.Width < Screen.PrimaryScreen.Bounds.Height Then
            Orientation.LandscapeQVGA = False
            Orientation.SquareQVGA = False
            Orientation.PortraitQVGA = True
        ElseIf Screen.PrimaryScreen.Bounds.Width = Screen.PrimaryScreen.Bounds.Height Then
            Orientation.SquareQVGA = True
            Orientation.LandscapeQVGA = False
            Orientation.PortraitQVGA = False
        End If
    End Sub

    ''' <summary>
    ''' Chr(10) followed by Chr(13) ends each line in the message box text.
    ''' </summary>
    Private Sub mnuCredits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCredits.Click

        Dim strText As String = ""


        strText = strText & "Norlarix (C) 2007" & Chr(10) & Chr(13)

        MsgBox(strText, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Credits")

    End Sub

    ''' <summary>
    ''' The last line repeats lblPurchaseWebsite.Text, so changing that label in Load changes this
    ''' list too.
    ''' </summary>
    Private Sub mnuOtherTitles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOtherTitles.Click

        Dim strText As String = ""

        strText = strText & "SuDoku" & Chr(10) & Chr(13)
        strText = strText & "Kakuro" & Chr(10) & Chr(13)
        strText = strText & "iTRIS" & Chr(10) & Chr(13)
        strText = strText & "Munch" & Chr(10) & Chr(13)
        strText = strText & lblPurchaseWebsite.Text & Chr(10) & Chr(13)

        MsgBox(strText, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Other Titles")

    End Sub


    ''' <summary>
    ''' Loads the three full-screen background images for the portrait shape and places every label,
    ''' combo and text box at fixed pixel positions over them. The indicator and bar geometry in
    ''' ProcessPortraitTimerTick assumes this layout, so moving the images means changing those
    ''' numbers too.
    ''' </summary>
    Private Sub FormatScreen_Portrait()

        ' SCREEN CONFIGURED FOR 240 x 268 ! VGA screens must be forced at this TWIP size and orientation - otherwise na;

        ' LOADS ALL SCREENS IN ORDER -
        ' LOAD SCREEN 1 - MESSAGE
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.FinalPortrait.gif")
        ' Each Bitmap is built from the stream opened just before it, and STREAM_GENERAL is then
        ' overwritten for the next image.
        picMain.Image = New Bitmap(STREAM_GENERAL)

        ' LOAD SCREEN 2 - "REGISTER"
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.RegScreenPortrait.gif")
        picRegScreen.Image = New Bitmap(STREAM_GENERAL)

        ' LOAD SCREEN 2 - "SETTINGS"
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.SettingsPortrait.gif")
        picSettings.Image = New Bitmap(STREAM_GENERAL)

        lblPurchaseWebsite2.Left = 2
        lblPurchaseWebsite2.Top = 230

        fraMain.Width = 240
        fraMain.Height = 268
        picMain.Width = 240
        ' The main picture is 256 tall inside a 268-pixel frame, leaving the bottom strip for
        ' lblPurchaseWebsite at Top 255; only this layout shows that label.
        picMain.Height = 256

        fraRegister.Width = 240
        fraRegister.Height = 268
        picRegScreen.Width = 240
        picRegScreen.Height = 268

        fraSettings.Width = 240
        fraSettings.Height = 268
        picSettings.Width = 240
        picSettings.Height = 268

        lblLifeExpectancy.Left = 21
        lblLifeExpectancy.Top = 4
        lblLifeExpectancy.Width = 215
        lblLifeExpectancy.Height = 14

        lblFatalities.Left = 17
        lblFatalities.Top = 25
        lblFatalities.Width = 60
        lblFatalities.Height = 14

        lblHeart.Left = 100
        lblHeart.Top = 25
        lblHeart.Width = 56
        lblHeart.Height = 14

        lblLung.Left = 179
        lblLung.Top = 25
        lblLung.Width = 57
        lblLung.Height = 14

        lblSaved.Left = 3
        lblSaved.Top = 51
        lblSaved.Width = 35
        lblSaved.Height = 14

        lblNotSmokedFor.Left = 44
        lblNotSmokedFor.Top = 51
        lblNotSmokedFor.Width = 192
        lblNotSmokedFor.Height = 14

        lblNotSmoked.Left = 157
        lblNotSmoked.Top = 212
        lblNotSmoked.Width = 79
        lblNotSmoked.Height = 14

        lblMessage.Left = 4
        lblMessage.Top = 236
        lblMessage.Width = 232
        lblMessage.Height = 16


        lblPurchaseWebsite.Left = 0
        lblPurchaseWebsite.Top = 255
        lblPurchaseWebsite.Width = 240
        lblPurchaseWebsite.Height = 12
        lblPurchaseWebsite.Visible = True

        'Miscs
        cmbHours.Left = 151
        ' Settings combos are stacked 30 pixels apart in the order hours, minutes, day, month,
        ' year, price, count.
        cmbHours.Top = 36
        cmbHours.Width = 70

        cmbMinutes.Left = 151
        cmbMinutes.Top = 66
        cmbMinutes.Width = 70

        cmbDay.Left = 151
        cmbDay.Top = 96
        cmbDay.Width = 70

        cmbMonth.Left = 151
        cmbMonth.Top = 126
        cmbMonth.Width = 70

        cmbYear.Left = 151
        cmbYear.Top = 156
        cmbYear.Width = 70

        cmbPricePerPacket.Left = 151
        cmbPricePerPacket.Top = 186
        cmbPricePerPacket.Width = 70

        cmbNoSmokedPerDay.Left = 151
        cmbNoSmokedPerDay.Top = 216
        cmbNoSmokedPerDay.Width = 70

        ' The serial label and code box are placed over the register image; the square layout uses
        ' the same positions.
        lblSerial.Left = 74
        lblSerial.Top = 83
        lblSerial.Width = 98
        lblSerial.Height = 18

        txtRegistrationCode.Left = 67
        txtRegistrationCode.Top = 131
        txtRegistrationCode.Width = 114
        txtRegistrationCode.Height = 20

    End Sub

    ''' <summary>
    ''' Same job as the portrait layout for a 240×188 screen. The purchase label is hidden, and the
    ''' combos are packed 25 pixels apart to fit the shorter screen.
    ''' </summary>
    Private Sub FormatScreen_Square()

        ' SCREEN CONFIGURED FOR 240 x 188 ! VGA screens must be forced at this TWIP size and orientation - otherwise na;

        ' LOADS ALL SCREENS IN ORDER -
        ' LOAD SCREEN 1 - MESSAGE
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.FinalSquare.gif")
        picMain.Image = New Bitmap(STREAM_GENERAL)

        ' LOAD SCREEN 2 - "REGISTER"
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.RegScreenSquare.gif")
        picRegScreen.Image = New Bitmap(STREAM_GENERAL)

        ' LOAD SCREEN 2 - "SETTINGS"
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.SettingsSquare.gif")
        picSettings.Image = New Bitmap(STREAM_GENERAL)

        lblPurchaseWebsite2.Left = 2
        lblPurchaseWebsite2.Top = 178

        fraMain.Width = 240
        fraMain.Height = 188
        picMain.Width = 240
        picMain.Height = 188

        fraRegister.Width = 240
        fraRegister.Height = 188
        picRegScreen.Width = 240
        picRegScreen.Height = 188

        fraSettings.Width = 240
        fraSettings.Height = 188
        picSettings.Width = 240
        picSettings.Height = 188

        lblLifeExpectancy.Left = 21
        lblLifeExpectancy.Top = 4
        lblLifeExpectancy.Width = 215
        lblLifeExpectancy.Height = 14

        ' In this layout the cigarettes-not-smoked figure joins the top row beside fatalities,
        ' heart and lung instead of sitting near the bottom.
        lblNotSmoked.Left = 20
        lblNotSmoked.Top = 25
        lblNotSmoked.Width = 41
        lblNotSmoked.Height = 14

        lblFatalities.Left = 83
        lblFatalities.Top = 25
        lblFatalities.Width = 45
        lblFatalities.Height = 14

        lblHeart.Left = 152
        lblHeart.Top = 25
        lblHeart.Width = 30
        lblHeart.Height = 14

        lblLung.Left = 206
        lblLung.Top = 25
        lblLung.Width = 30
        lblLung.Height = 14

        lblSaved.Left = 3
        lblSaved.Top = 46
        lblSaved.Width = 36
        lblSaved.Height = 12

        lblNotSmokedFor.Left = 46
        lblNotSmokedFor.Top = 45
        lblNotSmokedFor.Width = 190
        lblNotSmokedFor.Height = 13

        lblMessage.Left = 4
        lblMessage.Top = 170
        lblMessage.Width = 232
        lblMessage.Height = 15

        lblPurchaseWebsite.Visible = False

        'Miscs
        cmbHours.Left = 151
        cmbHours.Top = 11
        cmbHours.Width = 70

        cmbMinutes.Left = 151
        cmbMinutes.Top = 36
        cmbMinutes.Width = 70

        cmbDay.Left = 151
        cmbDay.Top = 61
        cmbDay.Width = 70

        cmbMonth.Left = 151
        cmbMonth.Top = 86
        cmbMonth.Width = 70

        cmbYear.Left = 151
        cmbYear.Top = 111
        cmbYear.Width = 70

        cmbPricePerPacket.Left = 151
        cmbPricePerPacket.Top = 136
        cmbPricePerPacket.Width = 70

        cmbNoSmokedPerDay.Left = 151
        cmbNoSmokedPerDay.Top = 161
        cmbNoSmokedPerDay.Width = 70

        lblSerial.Left = 74
        lblSerial.Top = 83
        lblSerial.Width = 98
        lblSerial.Height = 18

        txtRegistrationCode.Left = 67
        txtRegistrationCode.Top = 131
        txtRegistrationCode.Width = 114
        txtRegistrationCode.Height = 20

    End Sub
    ''' <summary>
    ''' Same computation as the portrait tick, with square geometry: indicators travel from Top 60
    ''' to 137 (77 pixels), and the bar's bottom is at 129 with a full height of 64. The
    ''' cigarettes-not-smoked figure loses a decimal for each tenfold increase, heart and lung show
    ''' whole percentages, and fatalities switch to whole numbers at 1000.
    ''' </summary>
    Private Sub ProcessSquareTimerTick()

        Dim dblSaved As Double

        curSecondsStoppedFor = curSecondsStoppedFor + 0.2

        ' ****************************** My last cigarette ********************************
        ' Savings.
        ' ---------
        ' Precedes cigarettes.
        dblSaved = ((curSecondsStoppedFor / 86400) * (intSmokedPerDay / 20)) * dblPricePerPacket
        Select Case Int(dblSaved)
            Case 0 To 9
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 10 To 99
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 100 To 999
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 1000 To 9999
                lblSaved.Text = FormatCurrency(dblSaved, 0, TriState.True, TriState.False, TriState.False)
            Case Else
                lblSaved.Text = FormatCurrency(dblSaved, 0, TriState.True, TriState.False, TriState.False)
        End Select

        dblSaved = (curSecondsStoppedFor / 86400) * intSmokedPerDay
        ' Decimal places drop from four to none as the value grows, so the text keeps a similar
        ' width: 123.456 falls in 100–999 and shows as 123.46.
        Select Case Int(dblSaved)
            Case 0 To 9
                lblNotSmoked.Text = FormatNumber(dblSaved, 4, TriState.True, TriState.False, TriState.False)
            Case 10 To 99
                lblNotSmoked.Text = FormatNumber(dblSaved, 3, TriState.True, TriState.False, TriState.False)
            Case 100 To 999
                lblNotSmoked.Text = FormatNumber(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 1000 To 9999
                lblNotSmoked.Text = FormatNumber(dblSaved, 1, TriState.True, TriState.False, TriState.False)
            Case Else
                lblNotSmoked.Text = FormatNumber(dblSaved, 0, TriState.True, TriState.False, TriState.False)
        End Select

        ' Life Expectancy Increase.
        ' -------------------------

        ' Assumed average increase in life expectancy of 1 hour per day not smoked.
        ' So convert increase into y,d,h,m and s...


        intLifeIcrease = ((curSecondsStoppedFor / 86400) * intSmokedPerDay) * 6 * 60

        ' ************* Convert into years, days, hours, mins *****************
        dblResult = intLifeIcrease
        intY = Fix(dblResult / (365 * 86400))
        dblResult = dblResult - (intY * (365 * 86400))
        intD = Fix(dblResult / (86400))
        dblResult = dblResult - (intD * 86400)
        intH = Fix(dblResult / (3600))
        dblResult = dblResult - (intH * 3600)
        intM = Fix(dblResult / (60))
        dblResult = dblResult - (intM * 60)
        intS = Fix(dblResult)
        lblLifeExpectancy.Text = "Extra " & intY & " yrs, " & intD & " days, " & intH & " hrs and " & intM & " mins"

        ' ******** Not Smoked For ***********
        dblResult = curSecondsStoppedFor
        intY = Fix(dblResult / (365 * 86400))
        dblResult = dblResult - (intY * (365 * 86400))
        intD = Fix(dblResult / (86400))
        dblResult = dblResult - (intD * 86400)
        intH = Fix(dblResult / (3600))
        dblResult = dblResult - (intH * 3600)
        intM = Fix(dblResult / (60))
        dblResult = dblResult - (intM * 60)
        intS = Fix(dblResult)
        lblNotSmokedFor.Text = "Non Smoker: " & intY & "y, " & intD & "d, " & intH & "h, " & intM & "m"

        ' **************************************** Health Indicator Images ***************************************
        ' ********************************************************************************************************

        ' Lung Cancer
        If ((intY * 365) + intD) > 84 Then
            ' Travels 77 pixels from Top 60; at 42 days, Top = 60 + 0.5 × 77 = 98.5 before
            ' rounding.
            picI1.Top = 137
        Else
            picI1.Top = 60 + ((((intY * 365) + intD) / 84) * 77)
        End If

        ' Gangrene
        If ((intY * 365) + intD) > 3650 Then
            picI2.Top = 137
        Else
            picI2.Top = 60 + ((((intY * 365) + intD) / 3650) * 77)
        End If
        ' 
        'Stroke
        If ((intY * 365 * 24) + (intD * 24) + intH) > 24 Then
            picI3.Top = 137
        Else
            picI3.Top = 60 + ((((intY * 365 * 24) + (intD * 24) + intH) / 24) * 77)
        End If

        ' Heart Attack
        If ((intY * 365) + intD) > 70 Then
            picI4.Top = 137
        Else
            picI4.Top = 60 + ((((intY * 365) + intD) / 70) * 77)
        End If

        'Hardening Artery
        If ((intY * 365 * 24) + (intD * 24) + intH) > 48 Then
            picI5.Top = 137
        Else
            picI5.Top = 60 + ((((intY * 365 * 24) + (intD * 24) + intH) / 48) * 77)
        End If


        ' ---------------------------------------------------------------------------------------
        ' 'Lives lost
        ' USA: 100,000 deaths/yr = 11.4 / hr.
        ' AUSTRALIA 15,000 deaths/year (2000 figure = 15,000, so lets take 1 death per hour)
        ' Approximatly 11 deaths smoking related per hour worldwide.

        dblResult = curSecondsStoppedFor
        dblSaved = (dblResult) * .110984


        ' Two decimals below 1000 and whole numbers from 1000 upward.
        Select Case Int(dblSaved)
            Case 0 To 999
                lblFatalities.Text = FormatNumber(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case Else
                lblFatalities.Text = FormatNumber(dblSaved, 0, TriState.True, TriState.False, TriState.False)
        End Select

        dblResult = curSecondsStoppedFor
        dblSaved = (((3.20616E+08 - dblResult) / 3.20616E+08) * 100) * 0.999
        If dblSaved < 0 Then dblSaved = 0
        ' With zero decimals the starting 99.9 shows as "100%".
        lblHeart.Text = FormatNumber(dblSaved, 0, TriState.True, TriState.False, TriState.False) & "%"

        dblSaved = 50 + ((((3.20616E+08 - dblResult) / 3.20616E+08) * 50) * 0.999)
        If dblSaved < 0 Then
            dblSaved = 0
        End If

        lblLung.Text = FormatNumber(dblSaved, 0, TriState.True, TriState.False, TriState.False) & "%"

        ' 320,616,000 seconds 320.616 million seconds life expectancy = 100,000 days
        'MsgBar

        picBar.Left = 18
        ' The bar's bottom stays at 129; at 5000 days it is 32 tall with Top 97, and from 10000
        ' days it is full at Top 65 and Height 64.
        If ((intY * 365) + intD) / 10000 * 64 < 64 Then

            picBar.Top = 129 - ((((intY * 365) + intD) / 10000) * 64)
            picBar.Height = ((((intY * 365) + intD) / 10000) * 64)

        Else
            picBar.Top = 65
            picBar.Height = 64
        End If

        '*******************************************************************************************

        If picI1.Visible = False Then
            picI2.Visible = True
            picI4.Visible = True
            picI3.Visible = True
            picI5.Visible = True
            picI1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Shows the daily cost (count/20 × price), a month (× 365/12), a year (× 365) and 25 years (×
    ''' 9125), independent of time stopped. With the defaults 10 and 3 this gives 1.50 a day, 45.625
    ''' a month before rounding, 547.50 a year and 13687.50 over 25 years, with no digit grouping.
    ''' </summary>
    Private Sub mnuSavingsBreakdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavingsBreakdown.Click

        Dim strText As String = ""

        strText = strText & "Compared to when you were a smoker, you are now saving:" & Chr(10) & Chr(13)
        strText = strText & "" & Chr(10) & Chr(13)

        strText = strText & FormatCurrency(intSmokedPerDay / 20 * dblPricePerPacket, 2, TriState.True, TriState.False, TriState.False) & " per day" & Chr(10) & Chr(13)
        strText = strText & FormatCurrency((intSmokedPerDay / 20 * dblPricePerPacket) * 365 / 12, 2, TriState.True, TriState.False, TriState.False) & " per month" & Chr(10) & Chr(13)
        strText = strText & FormatCurrency((intSmokedPerDay / 20 * dblPricePerPacket) * 365, 2, TriState.True, TriState.False, TriState.False) & " per annum" & Chr(10) & Chr(13)
        strText = strText & FormatCurrency(((intSmokedPerDay / 20 * dblPricePerPacket) * 365) * 25, 2, TriState.True, TriState.False, TriState.False) & " over 25 years!" & Chr(10) & Chr(13)

        strText = strText & "" & Chr(10) & Chr(13)

        MsgBox(strText, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Savings")

    End Sub

    ''' <summary>
    ''' Same job for a 320×188 screen. The register controls sit 40 pixels further right than in the
    ''' other layouts, and the combos move to x 191.
    ''' </summary>
    Private Sub FormatScreen_Landscape()

        ' SCREEN CONFIGURED FOR 320 x 188 ! VGA screens must be forced at this TWIP size and orientation - otherwise na;

        ' LOADS ALL SCREENS IN ORDER -
        ' LOAD SCREEN 1 - MESSAGE
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.FinalLandscape.gif")
        picMain.Image = New Bitmap(STREAM_GENERAL)

        ' LOAD SCREEN 2 - "REGISTER"
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.RegScreenLandscape.gif")
        picRegScreen.Image = New Bitmap(STREAM_GENERAL)

        ' LOAD SCREEN 2 - "SETTINGS"
        STREAM_GENERAL = ASM_GENERAL.GetManifestResourceStream("MLC2007.SettingsLandscape.gif")
        picSettings.Image = New Bitmap(STREAM_GENERAL)

        lblPurchaseWebsite2.Left = 42
        lblPurchaseWebsite2.Top = 178

        fraMain.Width = 320
        fraMain.Height = 188
        picMain.Width = 320
        picMain.Height = 188

        fraRegister.Width = 320
        fraRegister.Height = 188
        picRegScreen.Width = 320
        picRegScreen.Height = 188

        fraSettings.Width = 320
        fraSettings.Height = 188
        picSettings.Width = 320
        picSettings.Height = 188

        lblLifeExpectancy.Left = 28
        lblLifeExpectancy.Top = 4
        lblLifeExpectancy.Width = 287
        lblLifeExpectancy.Height = 14

        ' The four numeric labels share a right-hand column at x 268, from fatalities at Top 26
        ' down to cigarettes not smoked at Top 104.
        lblNotSmoked.Left = 268
        lblNotSmoked.Top = 104
        lblNotSmoked.Width = 49
        lblNotSmoked.Height = 14

        lblFatalities.Left = 268
        lblFatalities.Top = 26
        lblFatalities.Width = 49
        lblFatalities.Height = 14

        lblHeart.Left = 268
        lblHeart.Top = 52
        lblHeart.Width = 49
        lblHeart.Height = 14

        lblLung.Left = 268
        lblLung.Top = 78
        lblLung.Width = 49
        lblLung.Height = 14

        lblSaved.Left = 3
        lblSaved.Top = 30
        lblSaved.Width = 35
        lblSaved.Height = 14

        lblNotSmokedFor.Left = 47
        lblNotSmokedFor.Top = 27
        lblNotSmokedFor.Width = 185
        lblNotSmokedFor.Height = 16

        lblMessage.Left = 47
        lblMessage.Top = 164
        lblMessage.Width = 266
        lblMessage.Height = 16

        lblPurchaseWebsite.Visible = False

        'Miscs
        cmbHours.Left = 191
        cmbHours.Top = 11
        cmbHours.Width = 70

        cmbMinutes.Left = 191
        cmbMinutes.Top = 36
        cmbMinutes.Width = 70

        cmbDay.Left = 191
        cmbDay.Top = 61
        cmbDay.Width = 70

        cmbMonth.Left = 191
        cmbMonth.Top = 86
        cmbMonth.Width = 70

        cmbYear.Left = 191
        cmbYear.Top = 111
        cmbYear.Width = 70

        cmbPricePerPacket.Left = 191
        cmbPricePerPacket.Top = 136
        cmbPricePerPacket.Width = 70

        cmbNoSmokedPerDay.Left = 191
        cmbNoSmokedPerDay.Top = 161
        cmbNoSmokedPerDay.Width = 70

        lblSerial.Left = 114
        lblSerial.Top = 83
        lblSerial.Width = 98
        lblSerial.Height = 18

        txtRegistrationCode.Left = 107
        txtRegistrationCode.Top = 131
        txtRegistrationCode.Width = 114
        txtRegistrationCode.Height = 20

    End Sub

    ''' <summary>
    ''' Same formulas with landscape geometry: indicators travel from Top 44 to 126 (82 pixels), and
    ''' the bar's bottom is at 148 with a full height of 98. Only this layout adds seconds to the
    ''' life-expectancy text. Its cigarettes-not-smoked figure keeps one more decimal per band and
    ''' adds a 10000–99999 band, and heart and lung show two decimals.
    ''' </summary>
    Private Sub ProcessLandscapeTimerTick()

        Dim dblSaved As Double

        curSecondsStoppedFor = curSecondsStoppedFor + 0.2

        ' ****************************** My last cigarette ********************************
        ' Savings.
        ' ---------
        ' Precedes cigarettes.
        dblSaved = ((curSecondsStoppedFor / 86400) * (intSmokedPerDay / 20)) * dblPricePerPacket
        Select Case Int(dblSaved)
            Case 0 To 9
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 10 To 99
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 100 To 999
                lblSaved.Text = FormatCurrency(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 1000 To 9999
                lblSaved.Text = FormatCurrency(dblSaved, 0, TriState.True, TriState.False, TriState.False)
            Case Else
                lblSaved.Text = FormatCurrency(dblSaved, 0, TriState.True, TriState.False, TriState.False)
        End Select

        dblSaved = (curSecondsStoppedFor / 86400) * intSmokedPerDay
        ' Five decimals below 10, dropping one per tenfold increase, to none at 100000 and above;
        ' 10.0 shows as 10.0000.
        Select Case Int(dblSaved)
            Case 0 To 9
                lblNotSmoked.Text = FormatNumber(dblSaved, 5, TriState.True, TriState.False, TriState.False)
            Case 10 To 99
                lblNotSmoked.Text = FormatNumber(dblSaved, 4, TriState.True, TriState.False, TriState.False)
            Case 100 To 999
                lblNotSmoked.Text = FormatNumber(dblSaved, 3, TriState.True, TriState.False, TriState.False)
            Case 1000 To 9999
                lblNotSmoked.Text = FormatNumber(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case 10000 To 99999
                lblNotSmoked.Text = FormatNumber(dblSaved, 1, TriState.True, TriState.False, TriState.False)
            Case Else
                lblNotSmoked.Text = FormatNumber(dblSaved, 0, TriState.True, TriState.False, TriState.False)
        End Select

        ' Life Expectancy Increase.
        ' -------------------------

        ' Assumed average increase in life expectancy of 1 hour per day not smoked.
        ' So convert increase into y,d,h,m and s...


        intLifeIcrease = ((curSecondsStoppedFor / 86400) * intSmokedPerDay) * 6 * 60

        ' ************* Convert into years, days, hours, mins *****************
        dblResult = intLifeIcrease
        intY = Fix(dblResult / (365 * 86400))
        dblResult = dblResult - (intY * (365 * 86400))
        intD = Fix(dblResult / (86400))
        dblResult = dblResult - (intD * 86400)
        intH = Fix(dblResult / (3600))
        dblResult = dblResult - (intH * 3600)
        intM = Fix(dblResult / (60))
        dblResult = dblResult - (intM * 60)
        intS = Fix(dblResult)
        ' Ten cigarettes not smoked give "Extra 0 yrs, 0 days, 1 hrs, 0 mins, and 0 seconds."
        lblLifeExpectancy.Text = "Extra " & intY & " yrs, " & intD & " days, " & intH & " hrs, " & intM & " mins, and " & intS & " seconds."

        ' ******** Not Smoked For ***********
        dblResult = curSecondsStoppedFor
        intY = Fix(dblResult / (365 * 86400))
        dblResult = dblResult - (intY * (365 * 86400))
        intD = Fix(dblResult / (86400))
        dblResult = dblResult - (intD * 86400)
        intH = Fix(dblResult / (3600))
        dblResult = dblResult - (intH * 3600)
        intM = Fix(dblResult / (60))
        dblResult = dblResult - (intM * 60)
        intS = Fix(dblResult)
        lblNotSmokedFor.Text = "Non Smoker: " & intY & "y, " & intD & "d, " & intH & "h, " & intM & "m"

        ' **************************************** Health Indicator Images ***************************************
        ' ********************************************************************************************************

        ' Lung Cancer
        If ((intY * 365) + intD) > 84 Then
            picI1.Top = 126
        Else
            ' At 42 days, Top = 44 + 0.5 × 82 = 85.
            picI1.Top = 44 + ((((intY * 365) + intD) / 84) * 82)
        End If

        ' Gangrene
        If ((intY * 365) + intD) > 3650 Then
            picI2.Top = 126
        Else
            picI2.Top = 44 + ((((intY * 365) + intD) / 3650) * 82)
        End If
        ' 
        'Stroke
        If ((intY * 365 * 24) + (intD * 24) + intH) > 24 Then
            picI3.Top = 126
        Else
            picI3.Top = 44 + ((((intY * 365 * 24) + (intD * 24) + intH) / 24) * 82)
        End If

        ' Heart Attack
        If ((intY * 365) + intD) > 70 Then
            picI4.Top = 126
        Else
            picI4.Top = 44 + ((((intY * 365) + intD) / 70) * 82)
        End If

        'Hardening Artery
        If ((intY * 365 * 24) + (intD * 24) + intH) > 48 Then
            picI5.Top = 126
        Else
            picI5.Top = 44 + ((((intY * 365 * 24) + (intD * 24) + intH) / 48) * 82)
        End If


        ' ---------------------------------------------------------------------------------------
        ' 'Lives lost
        ' USA: 100,000 deaths/yr = 11.4 / hr.
        ' AUSTRALIA 15,000 deaths/year (2000 figure = 15,000, so lets take 1 death per hour)
        ' Approximatly 11 deaths smoking related per hour worldwide.


        dblResult = curSecondsStoppedFor
        dblSaved = (dblResult) * .110984

        Select Case Int(dblSaved)
            Case 0 To 999
                lblFatalities.Text = FormatNumber(dblSaved, 2, TriState.True, TriState.False, TriState.False)
            Case Else
                lblFatalities.Text = FormatNumber(dblSaved, 0, TriState.True, TriState.False, TriState.False)
        End Select

        dblResult = curSecondsStoppedFor
        dblSaved = (((3.20616E+08 - dblResult) / 3.20616E+08) * 100) * 0.999
        If dblSaved < 0 Then dblSaved = 0
        ' The leading-digit argument is False here, so a value below 1, such as 0.5, shows as
        ' ".50%".
        lblHeart.Text = FormatNumber(dblSaved, 2, TriState.False, TriState.False, TriState.False) & "%"

        dblSaved = 50 + ((((3.20616E+08 - dblResult) / 3.20616E+08) * 50) * 0.999)
        If dblSaved < 0 Then
            dblSaved = 0
        End If

        lblLung.Text = FormatNumber(dblSaved, 2, TriState.False, TriState.False, TriState.False) & "%"

        ' 320,616,000 seconds 320.616 million seconds life expectancy = 100,000 days
        'MsgBar

        picBar.Left = 17

        ' The bar's bottom stays at 148; at 5000 days it is 49 tall with Top 99, and from 10000
        ' days it is full at Top 50.
        If ((intY * 365) + intD) / 10000 * 98 < 98 Then

            picBar.Top = 148 - ((((intY * 365) + intD) / 10000) * 98)
            picBar.Height = ((((intY * 365) + intD) / 10000) * 98)

        Else
            picBar.Top = 50
            picBar.Height = 98
        End If

        '*******************************************************************************************

        If picI1.Visible = False Then
            picI2.Visible = True
            picI4.Visible = True
            picI3.Visible = True
            picI5.Visible = True
            picI1.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Plain value type of screen-shape flags. Form1_Resize keeps at most one of the three QVGA
    ''' flags True, while VGA is set on its own and only ever set to True.
    ''' </summary>
    Structure Orient
        Dim PortraitQVGA As Boolean
        Dim LandscapeQVGA As Boolean
        Dim SquareQVGA As Boolean
        Dim UseSmallMap As Boolean
        Dim VGA As Boolean
    End Structure


End Class
