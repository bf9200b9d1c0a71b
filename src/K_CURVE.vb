' Draws pressure curves for the test record Ktests(ti) into off-screen bitmaps and fills the
' evaluation grid and buttons on the main form. There are three drawing targets, each a slot 0 to
' 2 in the parallel arrays below: slot 0 is the screen, 1 the report and 2 the print picture. The
' index gd picks the active slot for every drawing helper and for the coordinate converters. Call
' an Init_*_Curve routine first to size its slot. A Refresh_* routine then sets gd, the value
' ranges and the scale factors fx and fy. Only after that does it call DrawGridLines,
' DrawEvaluation, DrawWindow and DrawCurves, because all of them map values through XConvert and
' YConvert.
Option Strict Off
Option Explicit On
Module K_CURVE
	''' <summary>
	''' Chooses which stored range a refresh uses: overview reads the O_ limits of the test and
	''' partview reads the P_ limits. Refresh_Evaluation sets it to partview, and
	''' Refresh_Eval_Buttons reads it.
	''' </summary>
	Public view As Short ''OVERVIEW of PART VIEW
	''View ? (0=over, 1=part)
	Public Const overview As Short = 0
	Public Const partview As Short = 1

	Public xmin As Single, xmax As Single
	Public ymax As Single, ymin As Single
	Public GrFlag As Short
	''' <summary>
	''' Set to True by the refresh routines for as long as a redraw is running.
	''' </summary>
	Public CuFlag As Boolean
	Public FirstPoint As Boolean
	Public Cu_refresh As Boolean
	Public prev_curve As Short
	Public next_curve As Short

	Public m_Refresh As Boolean
	Public m_Drawing As Boolean

	Public m_Bitmap As System.Drawing.Bitmap ' The drawn Image.
	Public p_Bitmap As System.Drawing.Bitmap ' picPrint of Windows
	Public rect_pen As Pen
	Public m_X1 As Single ' Starting corner.
	Public m_Y1 As Single
	Public m_X2 As Single ' Ending corner.
	Public m_Y2 As Single
	''''''''''''''''''''''''''''''
	Public eval_rows As Integer = 1
	''' <summary>
	''' Holds five corners because DrawWindow repeats the first corner as the last point, so
	''' DrawLines closes the dashed rectangle.
	''' </summary>
	Public mrect(4) As PointF
	''' <summary>
	''' Each array from here to Curve_Rect has three entries, indexed by the slot number 0 (screen),
	''' 1 (report) or 2 (print). pw and ph hold the bitmap size in pixels.
	''' </summary>
	Public pw(2) As Single
	Public ph(2) As Single
	Public gw(2) As Single
	Public gh(2) As Single
	''' <summary>
	''' gl, gr, gt and gb are the pixel edges of the plot area inside the bitmap. gw and gh are its
	''' width and height.
	''' </summary>
	Public gl(2) As Single
	Public gr(2) As Single
	Public gt(2) As Single
	Public gb(2) As Single
	''' <summary>
	''' The value range currently mapped onto the plot area. The X values are in milliseconds and
	''' the Y values are in bar.
	''' </summary>
	Public Xcmin(2) As Single
	Public Xcmax(2) As Single
	Public Ycmax(2) As Single
	Public Ycmin(2) As Single
	Public Xstep(2) As Integer
	Public Ystep(2) As Integer
	''' <summary>
	''' Pixels per value unit, computed as gh/(Ycmax-Ycmin) and gw/(Xcmax-Xcmin) by the refresh
	''' routines.
	''' </summary>
	Public fy(2) As Single
	Public fx(2) As Single
	''' <summary>
	''' Half the height of a measured "Y". Subtracting it from a text position centres a label
	''' vertically on a grid line.
	''' </summary>
	Public YTextCorr(2) As Single
	''' <summary>
	''' A length unit in pixels, equal to 2% of the plot height and used on both axes. It sets tick
	''' length, label gaps and margins. Example: a plot height of 368 gives 7.36.
	''' </summary>
	Public Yunit(2) As Single
	Public Xunit(2) As Single
	Public Xoffset(2) As Single
	Public szf(2) As SizeF
	Public myColor(2) As Color
	Public cFont(2) As Font
	Public cFontBold(2) As Font
	Public Curve_Bmp(2) As Bitmap
	''' <summary>
	''' Curve_Grf draws into Curve_Bmp, and the bitmap is then shown through the control's Image.
	''' Curve_Obj is a Graphics created on the control itself.
	''' </summary>
	Public Curve_Grf(2) As Graphics
	Public Curve_Obj(2) As Graphics
	Public Curve_Rect(2) As Rectangle

	''' <summary>
	''' Fills a table of candidate grid spacings in ascending order. DrawGridLines scans it from
	''' index 1 and takes the first spacing that splits the axis range into fewer than 6 intervals.
	''' </summary>
	Public Sub Init_Scale()
		K_GBL.GridStep(1) = 0.01
		K_GBL.GridStep(2) = 0.02
		K_GBL.GridStep(3) = 0.05
		K_GBL.GridStep(4) = 0.1
		K_GBL.GridStep(5) = 0.2
		K_GBL.GridStep(6) = 0.5
		K_GBL.GridStep(7) = 1
		K_GBL.GridStep(8) = 2
		K_GBL.GridStep(9) = 5
		K_GBL.GridStep(10) = 7.5
		K_GBL.GridStep(11) = 10
		K_GBL.GridStep(12) = 12
		K_GBL.GridStep(13) = 15
		K_GBL.GridStep(14) = 20
		K_GBL.GridStep(15) = 30
		K_GBL.GridStep(16) = 40
		K_GBL.GridStep(17) = 80
		K_GBL.GridStep(18) = 120
		K_GBL.GridStep(19) = 150
		K_GBL.GridStep(20) = 200
		K_GBL.GridStep(21) = 300
		K_GBL.GridStep(22) = 400
		K_GBL.GridStep(23) = 800
		K_GBL.GridStep(24) = 1000
		K_GBL.GridStep(25) = 2000
		K_GBL.GridStep(26) = 5000
		K_GBL.GridStep(27) = 10000
		K_GBL.GridStep(28) = 15000
		K_GBL.GridStep(29) = 20000
		K_GBL.GridStep(30) = 50000
	End Sub
	'The Screen Curves
	Public Sub Init_Screen_Curve()
		Dim item As Short

		item = 0 '0=screen 1=report 2=print
		' Sizes the bitmap to the client area of the curve control. Any later resize of the
		' control needs this routine to run again before the bitmap matches.
		Curve_Bmp(item) = New Bitmap(My.Forms.K_MAIN.CuField.ClientRectangle.Width, My.Forms.K_MAIN.CuField.ClientRectangle.Height)
		Curve_Obj(item) = My.Forms.K_MAIN.CuField.CreateGraphics() ' CreateGraphics
		Curve_Grf(item) = Graphics.FromImage(Curve_Bmp(item))
		pw(item) = Curve_Bmp(item).Width
		ph(item) = Curve_Bmp(item).Height
		gt(item) = 0
		' The plot area takes the top 92% of the height and the left 88% of the width. The band
		' below holds the X labels and the band on the right holds the Y labels. Example: for a
		' 500x400 bitmap, gb is 368 and gr is 440.
		gb(item) = ph(item) * 0.92
		gl(item) = 0
		gr(item) = pw(item) * 0.88
		gw(item) = gr(item) - gl(item)
		gh(item) = gb(item) - gt(item)
		Yunit(item) = 0.02 * gh(item)
		Xunit(item) = Yunit(item)
		Curve_Rect(item).X = gl(item)
		Curve_Rect(item).Y = gt(item)
		Curve_Rect(item).Width = gw(item)
		Curve_Rect(item).Height = gh(item)
		cFontBold(item) = New Font(My.Forms.K_MAIN.Font, FontStyle.Bold)
		cFont(item) = New Font(My.Forms.K_MAIN.Font, FontStyle.Regular)
		szf(item) = Curve_Grf(item).MeasureString("Y", cFont(item))
		YTextCorr(item) = szf(item).Height / 2
		' A shared pen used only by DrawWindow, which switches it to a dashed style.
		rect_pen = New Pen(Color.Black) ' setup window object (REPORT)
	End Sub

	'The Report Curves
	Public Sub Init_Report_Curve()
		Dim item As Short
		item = 1

		' Uses the same geometry as the screen slot, but sizes to the report picture and takes its
		' fonts from the rep_graph_font control.
		Curve_Bmp(item) = New Bitmap(My.Forms.K_REP.picGraph.ClientRectangle.Width, My.Forms.K_REP.picGraph.ClientRectangle.Height)
		Curve_Obj(item) = My.Forms.K_REP.picGraph.CreateGraphics()

		Curve_Grf(item) = Graphics.FromImage(Curve_Bmp(item))

		pw(item) = Curve_Bmp(item).Width
		ph(item) = Curve_Bmp(item).Height
		gt(item) = 0
		gb(item) = ph(item) * 0.92
		gl(item) = 0
		gr(item) = pw(item) * 0.88
		gw(item) = gr(item) - gl(item)
		gh(item) = gb(item) - gt(item)
		Yunit(item) = 0.02 * gh(item)
		Xunit(item) = Yunit(item)
		Curve_Rect(item).X = gl(item)
		Curve_Rect(item).Y = gt(item)
		Curve_Rect(item).Width = gw(item)
		Curve_Rect(item).Height = gh(item)
		cFontBold(item) = New Font(My.Forms.K_MAIN.rep_graph_font.Font, FontStyle.Bold)
		cFont(item) = New Font(My.Forms.K_MAIN.rep_graph_font.Font, FontStyle.Regular)
		szf(item) = Curve_Grf(item).MeasureString("Y", cFont(item))
		YTextCorr(item) = szf(item).Height / 2
	End Sub

	'The Printing Curve
	Public Sub Init_Print_Curve()
		Dim item As Short
		' Uses the same geometry again for the print picture, with the main form's font.
		item = 2 '= gd in draw printer background
		Curve_Bmp(item) = New Bitmap(My.Forms.K_MAIN.picPrint.ClientRectangle.Width, My.Forms.K_MAIN.picPrint.ClientRectangle.Height)
		Curve_Obj(item) = My.Forms.K_MAIN.picPrint.CreateGraphics()
		Curve_Grf(item) = Graphics.FromImage(Curve_Bmp(item))

		pw(item) = Curve_Bmp(item).Width
		ph(item) = Curve_Bmp(item).Height
		gt(item) = 0
		gb(item) = ph(item) * 0.92
		gl(item) = 0
		gr(item) = pw(item) * 0.88
		gw(item) = gr(item) - gl(item)
		gh(item) = gb(item) - gt(item)
		Yunit(item) = 0.02 * gh(item)
		Xunit(item) = Yunit(item)
		Curve_Rect(item).X = gl(item)
		Curve_Rect(item).Y = gt(item)
		Curve_Rect(item).Width = gw(item)
		Curve_Rect(item).Height = gh(item)
		cFontBold(item) = New Font(My.Forms.K_MAIN.Font, FontStyle.Bold)
		cFont(item) = New Font(My.Forms.K_MAIN.Font, FontStyle.Regular)
		szf(item) = Curve_Grf(item).MeasureString("Y", cFont(item))
		YTextCorr(item) = szf(item).Height / 2
	End Sub

	''' <summary>
	''' Redraws slot 0 for the current test and shows or hides the curve controls. When with_curve
	''' is False, all the curve widgets are hidden and nothing is drawn. Because of On Error Resume
	''' Next, a failing step is skipped and the rest of the routine still runs.
	''' </summary>
	Public Sub Refresh_Screen_Curve()

		On Error Resume Next

		Cu_refresh = True
		gd = 0
		' The next and previous buttons appear only when the neighbouring curve numbers are
		' positive.
		My.Forms.K_MAIN.cmdNextCurve.Visible = (next_curve > 0)
		My.Forms.K_MAIN.cmdPreviousCurve.Visible = (prev_curve > 0)
		' Clears the whole bitmap to the control colour, then paints only the plot rectangle white
		' with a black frame. The label bands keep the form background.
		Curve_Grf(gd).Clear(SystemColors.Control)
		Curve_Grf(gd).FillRectangle(Brushes.White, Curve_Rect(gd))
		Curve_Grf(gd).DrawRectangle(Pens.Black, Curve_Rect(gd))
		My.Forms.K_MAIN.CuField.Image = Curve_Bmp(gd)

		Dim j As Integer
		Dim i As Integer
		Dim sampling, cerr As Single
		Dim cstr_ As String

		If Ktests(ti).with_curve Then
			My.Forms.K_MAIN.lb_TestNo.Text = "Test: " & CStr(ti)
			' ConcType 0 shows the concentration as a whole number in g/m3. Any other ConcType
			' shows one decimal in %V/V.
			If Ktests(ti).ConcType = 0 Then
				cstr_ = Format(Ktests(ti).Conc, "####0") & " [g/m3]"
			Else
				cstr_ = Format(Ktests(ti).Conc, "##0.0") & " [%V/V]"
			End If
			My.Forms.K_MAIN.lb_TestNo.Text = "Test: " & CStr(ti) & "  (" & CStr(Ktests(ti).SerieNo) & ")" & "      " & cstr_

			If (view = overview) Then
				Xcmin(gd) = Ktests(ti).O_Xmin
				Xcmax(gd) = Ktests(ti).O_Xmax
				Ycmax(gd) = Ktests(ti).O_Ymax
				Ycmin(gd) = Ktests(ti).O_Ymin
				' A zero span would make fy or fx divide by zero. The range is widened by 0.01 bar
				' or 1 ms, and the widened limit is written back into the test record.
				If Ycmax(gd) = Ycmin(gd) Then
					Ycmax(gd) = Ycmax(gd) + 0.01
					Ktests(ti).O_Ymax = Ycmax(gd)
				End If
				If Xcmax(gd) = Xcmin(gd) Then
					Xcmax(gd) = Xcmax(gd) + 1
					Ktests(ti).O_Xmax = Xcmax(gd)
				End If
			Else
				' The part-view limits can arrive reversed, for example from a window dragged
				' right to left. They are swapped in the record so that min is below max before
				' use.
				If Ktests(ti).P_Xmax < Ktests(ti).P_Xmin Then
					cerr = Ktests(ti).P_Xmax
					Ktests(ti).P_Xmax = Ktests(ti).P_Xmin
					Ktests(ti).P_Xmin = cerr
				End If
				If Ktests(ti).P_Ymax < Ktests(ti).P_Ymin Then
					cerr = Ktests(ti).P_Ymax
					Ktests(ti).P_Ymax = Ktests(ti).P_Ymin
					Ktests(ti).P_Ymin = cerr
				End If
				Xcmin(gd) = Ktests(ti).P_Xmin
				Xcmax(gd) = Ktests(ti).P_Xmax
				Ycmax(gd) = Ktests(ti).P_Ymax
				Ycmin(gd) = Ktests(ti).P_Ymin
				If Ycmax(gd) = Ycmin(gd) Then
					Ycmax(gd) = Ycmax(gd) + 0.01
					Ktests(ti).P_Ymax = Ycmax(gd)
				End If
				If Xcmax(gd) = Xcmin(gd) Then
					Xcmax(gd) = Xcmax(gd) + 1
					Ktests(ti).P_Xmax = Xcmax(gd)
				End If
			End If

			' Turns the X range into sample indexes. sampling is the X spacing between stored
			' samples. Example: Resolution 200 gives 0.2, so Xcmin 10 gives i=50 and Xcmax 60
			' gives j=300. The indexes are clamped to 1..500 with at least two samples between
			' them. With sampling 0, i and j stay 0 and become 1 and 3.
			sampling = (Ktests(ti).Resolution / 1000)
			If sampling > 0 Then i = Xcmin(gd) / sampling
			If i < 1 Then i = 1
			If i > 497 Then i = 497
			If sampling > 0 Then j = Xcmax(gd) / sampling
			If j > 500 Then j = 500
			If j < i + 2 Then j = i + 2

			' These scale factors must be set before any drawing call, because XConvert and
			' YConvert use them.
			fy(gd) = gh(gd) / (Ycmax(gd) - Ycmin(gd))
			fx(gd) = gw(gd) / (Xcmax(gd) - Xcmin(gd))

			DrawGridLines()
			DrawEvaluation()

			' Only the overview draws the dashed rectangle showing where the part view lies.
			If (view = overview) Then DrawWindow()

			DrawCurves(i, j, sampling)


			My.Forms.K_MAIN.fgEval.Visible = True
			My.Forms.K_MAIN.CuField.Visible = True
			My.Forms.K_MAIN.Chk_dPdt.Visible = True
			My.Forms.K_MAIN.lb_TestNo.Visible = True
			My.Forms.K_MAIN.pnlCmdCurve.Visible = True
			My.Forms.K_MAIN.pnlCmdCurve_PN.Visible = True

		Else
			My.Forms.K_MAIN.fgEval.Visible = (False)
			My.Forms.K_MAIN.CuField.Visible = (False)
			My.Forms.K_MAIN.Chk_dPdt.Visible = (False)
			My.Forms.K_MAIN.lb_TestNo.Visible = (False)
			My.Forms.K_MAIN.pnlCmdCurve.Visible = (False)
			My.Forms.K_MAIN.pnlCmdCurve_PN.Visible = (False)
		End If
		Cu_refresh = False
	End Sub
	'***********Refresh_Print_Curve**********************************
	Public Sub Refresh_Print_Curve()
		On Error Resume Next

		Cu_refresh = True
		gd = 2
		Curve_Grf(gd).Clear(Color.White)
		Curve_Grf(gd).FillRectangle(Brushes.White, Curve_Rect(gd))
		Curve_Grf(gd).DrawRectangle(Pens.Black, Curve_Rect(gd))
		My.Forms.K_MAIN.picPrint.Image = Curve_Bmp(gd)

		Dim j As Integer
		Dim i As Integer
		Dim sampling, cerr As Single

		If Ktests(ti).with_curve Then
			If (view = overview) Then
				Xcmin(gd) = Ktests(ti).O_Xmin
				Xcmax(gd) = Ktests(ti).O_Xmax
				Ycmax(gd) = Ktests(ti).O_Ymax
				Ycmin(gd) = Ktests(ti).O_Ymin
				If Ycmax(gd) = Ycmin(gd) Then
					Ycmax(gd) = Ycmax(gd) + 0.01
					Ktests(ti).O_Ymax = Ycmax(gd)
				End If
				If Xcmax(gd) = Xcmin(gd) Then
					Xcmax(gd) = Xcmax(gd) + 1
					Ktests(ti).O_Xmax = Xcmax(gd)
				End If
			Else
				If Ktests(ti).P_Xmax < Ktests(ti).P_Xmin Then
					cerr = Ktests(ti).P_Xmax
					Ktests(ti).P_Xmax = Ktests(ti).P_Xmin
					Ktests(ti).P_Xmin = cerr
				End If
				If Ktests(ti).P_Ymax < Ktests(ti).P_Ymin Then
					cerr = Ktests(ti).P_Ymax
					Ktests(ti).P_Ymax = Ktests(ti).P_Ymin
					Ktests(ti).P_Ymin = cerr
				End If
				Xcmin(gd) = Ktests(ti).P_Xmin
				Xcmax(gd) = Ktests(ti).P_Xmax
				Ycmax(gd) = Ktests(ti).P_Ymax
				Ycmin(gd) = Ktests(ti).P_Ymin
				If Ycmax(gd) = Ycmin(gd) Then
					Ycmax(gd) = Ycmax(gd) + 0.01
					Ktests(ti).P_Ymax = Ycmax(gd)
				End If
				If Xcmax(gd) = Xcmin(gd) Then
					Xcmax(gd) = Xcmax(gd) + 1
					Ktests(ti).P_Xmax = Xcmax(gd)
				End If
			End If
			'set first sampled point position for curve drawing
			sampling = (Ktests(ti).Resolution / 1000)
			If sampling > 0 Then i = Xcmin(gd) / sampling
			If i < 1 Then i = 1
			If i > 497 Then i = 497
			If sampling > 0 Then j = Xcmax(gd) / sampling
			If j > 500 Then j = 500
			If j < i + 2 Then j = i + 2

			fy(gd) = gh(gd) / (Ycmax(gd) - Ycmin(gd))
			fx(gd) = gw(gd) / (Xcmax(gd) - Xcmin(gd))

			DrawGridLines()

			DrawEvaluation()

			DrawCurves(i, j, sampling)

		End If
		' Puts gd back to the screen slot, so later XConvert and YConvert calls, for example from
		' mouse handling, map against the screen geometry again.
		gd = 0
		Cu_refresh = False

	End Sub

	'********************Init_Evaluation*********************************
	Public Sub Init_Evaluation()
		Dim cwidth As Double
		Dim i As Integer
		Dim fg As DataGridView

		fg = My.Forms.K_MAIN.fgEval
		'voglio rendere la dimensione dei campi proporzionale
		'all'ampiezza iniziale di ColorName dello schermo . (K_MAIN)
		cwidth = fg.Width / 246

		fg.Rows.Clear()
		fg.Columns(0).Width = 48 * cwidth
		fg.Columns(1).Width = 50 * cwidth
		fg.Columns(2).Width = 50 * cwidth
		fg.Columns(3).Width = 50 * cwidth
		fg.Columns(4).Width = 48 * cwidth
		fg.Rows.Add(8)

		For i = 0 To 7
			' Rows take the header height so the grid height can be set later as a whole number of
			' header heights.
			fg.Rows(i).Height = fg.ColumnHeadersHeight
			fg.Rows(i).Cells(0).Style = Style_empty_left
			If i = 1 Or i = 2 Then
				fg.Rows(i).Cells(1).Style = Style_gray_bold_right
			Else
				fg.Rows(i).Cells(1).Style = Style_gray_right
			End If
			fg.Rows(i).Cells(2).Style = Style_gray_right
			fg.Rows(i).Cells(3).Style = Style_gray_right
			fg.Rows(i).Cells(4).Style = Style_empty_left
		Next i
		fg = Nothing
	End Sub

	''' <summary>
	''' Writes the row names and units into the evaluation grid for the equipment type. It resets
	''' the view to the part view and swaps the visibility of the Part and Over buttons.
	''' </summary>
	Public Sub Refresh_Evaluation()
		On Error Resume Next
		Dim fg As DataGridView

		FirstPoint = False
		view = 1
		My.Forms.K_MAIN.cmdPart.Visible = False
		My.Forms.K_MAIN.cmdOver.Visible = True
		fg = My.Forms.K_MAIN.fgEval
		If Kequipm.Vessel = 0 Then
			If Kequipm.Sensor = 0 Then
				' The height is header plus rows at one header height each, plus 1 pixel. Eight
				' heights show 7 rows, so row 7 (Pi) stays out of view when Sensor is 0.
				fg.Height = 8 * fg.ColumnHeadersHeight + 1
				fg.Rows(0).Cells(0).Value = " Pex"
				fg.Rows(1).Cells(0).Value = " Pm"
				fg.Rows(2).Cells(0).Value = " dP/dt"
				fg.Rows(3).Cells(0).Value = " Pd"
				fg.Rows(4).Cells(0).Value = " td"
				fg.Rows(5).Cells(0).Value = " tv"
				fg.Rows(6).Cells(0).Value = " t1"
			Else
				fg.Height = 9 * fg.ColumnHeadersHeight + 1
				fg.Rows(0).Cells(0).Value = " Pex"
				fg.Rows(1).Cells(0).Value = " Pm"
				fg.Rows(2).Cells(0).Value = " dP/dt"
				fg.Rows(3).Cells(0).Value = " Pd"
				fg.Rows(4).Cells(0).Value = " td"
				fg.Rows(5).Cells(0).Value = " tv"
				fg.Rows(6).Cells(0).Value = " t1"
				fg.Rows(7).Cells(0).Value = " Pi"
			End If
			fg.Rows(0).Cells(4).Value = " bar"
			fg.Rows(1).Cells(4).Value = " bar"
			fg.Rows(2).Cells(4).Value = " bar/s"
			fg.Rows(3).Cells(4).Value = " bar"
			fg.Rows(4).Cells(4).Value = " ms"
			fg.Rows(5).Cells(4).Value = " ms"
			fg.Rows(6).Cells(4).Value = " ms"
			fg.Rows(7).Cells(4).Value = " bar"
		Else
			' When Vessel is non-zero, the grid shows five rows with t2 and t1 times in place of
			' Pd, td, tv and Pi.
			fg.Height = 6 * fg.ColumnHeadersHeight + 1
			fg.Rows(0).Cells(0).Value = " Pex"
			fg.Rows(1).Cells(0).Value = " Pm"
			fg.Rows(2).Cells(0).Value = " dP/dt"
			fg.Rows(3).Cells(0).Value = " t2"
			fg.Rows(4).Cells(0).Value = " t1"
			fg.Rows(0).Cells(4).Value = " bar"
			fg.Rows(1).Cells(4).Value = " bar"
			fg.Rows(2).Cells(4).Value = " bar/s"
			fg.Rows(3).Cells(4).Value = " ms"
			fg.Rows(4).Cells(4).Value = " ms"
		End If
		fg.Visible = True

		fg = Nothing
	End Sub

	''' <summary>
	''' Fills cells 1 to 3 of each row with the values C1_, C2_ and the result value of the current
	''' test. It styles each row from the low bit of its flag and records in eval_rows how many rows
	''' were filled. The row layout must match Refresh_Evaluation.
	''' </summary>
	Public Sub Refresh_Eval_Results()

		Dim fg As DataGridView
		Dim nr As Integer


		fg = My.Forms.K_MAIN.fgEval
		If Kequipm.Vessel = 0 Then
			'Pex
			nr = 0
			Adapt_Eval_Style(Ktests(ti).PexFlag And 1, nr, False)
			' Values from 0.01 up to but not including 1 get two decimals, and all others get one.
			' Example: 0.45 shows "0.45", 7.83 shows "7.8" and 0.005 shows "0.0".
			If (Ktests(ti).C1_Pex < 1 And Ktests(ti).C1_Pex >= 0.01) Then
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pex, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pex, "#0.0") & "  "
			End If
			If (Ktests(ti).C2_Pex < 1 And Ktests(ti).C2_Pex >= 0.01) Then
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pex, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pex, "#0.0") & "  "
			End If
			If (Ktests(ti).Pex < 1 And Ktests(ti).Pex >= 0.01) Then
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pex, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pex, "#0.0") & "  "
			End If
			'Pm
			nr = 1
			Adapt_Eval_Style(Ktests(ti).PmFlag And 1, nr, True)
			If (Ktests(ti).C1_Pm < 1 And Ktests(ti).C1_Pm >= 0.01) Then
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pm, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pm, "#0.0") & "  "
			End If
			If (Ktests(ti).C2_Pm < 1 And Ktests(ti).C2_Pm >= 0.01) Then
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pm, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pm, "#0.0") & "  "
			End If
			If (Ktests(ti).Pm < 1 And Ktests(ti).Pm >= 0.01) Then
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pm, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pm, "#0.0") & "  "
			End If
			'dPdt
			nr = 2
			Adapt_Eval_Style(Ktests(ti).dPdtFlag And 1, nr, True)
			fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_dPdt, "####0") & "  "
			fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_dPdt, "####0") & "  "
			' This comes after Adapt_Eval_Style, so when Evaluation is 3 the yellow style replaces
			' the row style on the result cell only.
			If Ktests(ti).Evaluation = 3 Then fg.Rows(nr).Cells(3).Style = Style_yellow_right
			fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).dPdt, "####0") & "  "
			'Pd
			nr = 3
			Adapt_Eval_Style(Ktests(ti).PdFlag And 1, nr, False)
			fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pd, "#0.00") & "  "
			fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pd, "#0.00") & "  "
			fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pd, "#0.00") & "  "
			'td
			nr = 4
			Adapt_Eval_Style(Ktests(ti).tdFlag And 1, nr, False)
			fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_td, "####0") & "  "
			fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_td, "####0") & "  "
			fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).td, "####0") & "  "

			nr = 5
			Adapt_Eval_Style(Ktests(ti).tvEffFlag And 1, nr, False)
			fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_tvEff, "####0") & "  "
			fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_tvEff, "####0") & "  "
			fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).tvEff, "####0") & "  "

			'Pd rise time evaluation
			nr = 6
			' Passing flag 0 with isColor False always gives this row the plain gray style.
			Adapt_Eval_Style(0, nr, False)
			fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_t1, "####0") & "  "
			fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_t1, "####0") & "  "
			fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).t1, "####0") & "  "
			'Pi
			nr = 7
			If (Kequipm.Sensor = 1) Then
				Adapt_Eval_Style(Ktests(ti).PiFlag And 1, nr, False)
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pi, "#0.00") & "  "
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pi, "#0.00") & "  "
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pi, "#0.00") & "  "
				' eval_rows becomes 8 with the Pi row and 7 without it. In the other branch it
				' becomes 5.
				eval_rows = 8
			Else
				eval_rows = 7
			End If

		Else
			'Pex
			nr = 0
			Adapt_Eval_Style(Ktests(ti).PexFlag And 1, nr, False)
			If (Ktests(ti).C1_Pex < 1 And Ktests(ti).C1_Pex >= 0.01) Then
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pex, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pex, "#0.0") & "  "
			End If
			If (Ktests(ti).C2_Pex < 1 And Ktests(ti).C2_Pex >= 0.01) Then
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pex, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pex, "#0.0") & "  "
			End If
			If (Ktests(ti).Pex < 1 And Ktests(ti).Pex >= 0.01) Then
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pex, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pex, "#0.0") & "  "
			End If
			'Pm
			nr = 1
			Adapt_Eval_Style(Ktests(ti).PmFlag And 1, nr, True)
			If (Ktests(ti).C1_Pm < 1 And Ktests(ti).C1_Pm >= 0.01) Then
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pm, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_Pm, "#0.0") & "  "
			End If
			If (Ktests(ti).C2_Pm < 1 And Ktests(ti).C2_Pm >= 0.01) Then
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pm, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_Pm, "#0.0") & "  "
			End If
			If (Ktests(ti).Pm < 1 And Ktests(ti).Pm >= 0.01) Then
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pm, "#0.00") & "  "
			Else
				fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).Pm, "#0.0") & "  "
			End If
			'dPdt
			nr = 2
			Adapt_Eval_Style(Ktests(ti).dPdtFlag And 1, nr, True)
			fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_dPdt, "####0") & "  "
			fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_dPdt, "####0") & "  "
			If Ktests(ti).Evaluation = 3 Then fg.Rows(nr).Cells(3).Style = Style_yellow_right
			fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).dPdt, "####0") & "  "
			'Teste dP/dt + t1+t2
			nr = 3
			Adapt_Eval_Style(0, nr, False)
			fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_t2, "####0") & "  "
			fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_t2, "####0") & "  "
			fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).t2, "####0") & "  "
			'Pd rise time evaluation
			nr = 4
			Adapt_Eval_Style(0, nr, False)
			fg.Rows(nr).Cells(1).Value = Format(Ktests(ti).C1_t1, "####0") & "  "
			fg.Rows(nr).Cells(2).Value = Format(Ktests(ti).C2_t1, "####0") & "  "
			fg.Rows(nr).Cells(3).Value = Format(Ktests(ti).t1, "####0") & "  "
			eval_rows = 5
		End If
		fg = Nothing
	End Sub
	''' <summary>
	''' Styles value cells 1 to 3 of one row. Any non-zero flag gives orange. A zero flag gives
	''' light green when isColor is True (the Pm and dP/dt rows) and gray otherwise.
	''' </summary>
	Public Sub Adapt_Eval_Style(ByVal flag As Short, ByVal row As Integer, ByVal isColor As Boolean)
		Dim fg As DataGridView

		fg = My.Forms.K_MAIN.fgEval
		If (flag = 0) Then
			If isColor Then
				fg.Rows(row).Cells(1).Style = Style_Lgreen_right
				fg.Rows(row).Cells(2).Style = Style_Lgreen_right
				fg.Rows(row).Cells(3).Style = Style_Lgreen_right
			Else
				fg.Rows(row).Cells(1).Style = Style_gray_right
				fg.Rows(row).Cells(2).Style = Style_gray_right
				fg.Rows(row).Cells(3).Style = Style_gray_right
			End If
		Else
			fg.Rows(row).Cells(1).Style = Style_orange_right
			fg.Rows(row).Cells(2).Style = Style_orange_right
			fg.Rows(row).Cells(3).Style = Style_orange_right
		End If
		fg = Nothing
	End Sub

	''' <summary>
	''' For Evaluation 1, 2, 3 or any other value, shows the one matching label and hides that
	''' mode's button, leaving the other three buttons visible.
	''' </summary>
	Public Sub Refresh_Eval_Buttons()
		With My.Forms.K_MAIN
			Select Case Ktests(ti).Evaluation
			Case 1 ' " automatic +"
				.lblEval_1.Visible = True
				.lblEval_2.Visible = False
				.lblEval_B.Visible = False
				.lblEval_M.Visible = False
				.cmdEval_1.Visible = False
				.cmdEval_2.Visible = True
				.cmdEval_B.Visible = True
				.cmdEval_M.Visible = True
			Case 2 ' " automatic -"
				.lblEval_1.Visible = False
				.lblEval_2.Visible = True
				.lblEval_B.Visible = False
				.lblEval_M.Visible = False
				.cmdEval_1.Visible = True
				.cmdEval_2.Visible = False
				.cmdEval_B.Visible = True
				.cmdEval_M.Visible = True
			Case 3 ' " manual   "
				.lblEval_1.Visible = False
				.lblEval_2.Visible = False
				.lblEval_B.Visible = False
				.lblEval_M.Visible = True
				.cmdEval_1.Visible = True
				.cmdEval_2.Visible = True
				.cmdEval_B.Visible = True
				.cmdEval_M.Visible = False
			Case Else
				.lblEval_1.Visible = False
				.lblEval_2.Visible = False
				.lblEval_B.Visible = True
				.lblEval_M.Visible = False
				.cmdEval_1.Visible = True
				.cmdEval_2.Visible = True
				.cmdEval_B.Visible = False
				.cmdEval_M.Visible = True
			End Select
			' The buttons are disabled while Kglobal.locked is set. The manual button is also
			' disabled outside the part view.
			.cmdEval_1.Enabled = Not Kglobal.locked
			.cmdEval_2.Enabled = Not Kglobal.locked
			.cmdEval_B.Enabled = Not Kglobal.locked
			.cmdEval_M.Enabled = Not Kglobal.locked And view = partview
		End With
	End Sub
	''' <summary>
	''' Draws horizontal grid lines with bar labels on the right, then vertical lines with ms labels
	''' below, for slot gd.
	''' </summary>
	Private Sub DrawGridLines()
		On Error Resume Next

		Dim i As Integer
		Dim cstr_ As String
		Dim cpos As Single
		Dim gpos As Single
		Dim hpos As Single
		Dim vpos As Single
		Dim hstep As Single
		Dim vstep As Single

		i = 1

		Do
			' Example: a Y span of 2.5 fails at 0.2 (12.5 intervals) and takes 0.5 (5 intervals).
			' The start hpos rounds Ycmin to that step: Ycmin -0.3 gives CInt(-0.6) = -1, so hpos
			' is -0.5.
			If (Ycmax(gd) - Ycmin(gd)) / GridStep(i) < 6 Then
				hstep = GridStep(i)
				hpos = hstep * CInt(Ycmin(gd) / hstep)
				Exit Do
			Else
				i = i + 1
			End If
		Loop Until i = 31

		For vpos = hpos To Ycmax(gd) Step hstep
			gpos = YConvert(vpos)
			' Lines within one Yunit of the top or bottom edge are skipped. Labels are also
			' skipped within 4 Yunits of the top, which leaves room for the "bar" caption drawn
			' there.
			If (gpos > gt(gd) + Yunit(gd) And gpos < gb(gd) - Yunit(gd)) Then
				'Positive Y Left
				If (gpos > gt(gd) + 4 * Yunit(gd)) Then
					' Steps below 0.1 need two decimals, for example 0.05. Larger steps use one
					' decimal.
					If (hstep < 0.1) Then
						cstr_ = Format(vpos, "##0.00")
					Else
						cstr_ = Format(vpos, "###0.0")
					End If
					Curve_Grf(gd).DrawString(cstr_, cFont(gd), Brushes.Black, gr(gd) + 2 * Xunit(gd), gpos - YTextCorr(gd))
				End If
				'Grid lines
				Curve_Grf(gd).DrawLine(Pens.Silver, gl(gd), gpos, gr(gd), gpos)
				'Ticks
				Curve_Grf(gd).DrawLine(Pens.Black, gr(gd), gpos, gr(gd) + Xunit(gd), gpos)
			End If
		Next vpos
		Curve_Grf(gd).DrawString("bar", cFontBold(gd), Brushes.Black, gr(gd) + 2 * Xunit(gd), gt(gd) + YTextCorr(gd))
		i = 1
		Do
			If (Xcmax(gd) - Xcmin(gd)) / GridStep(i) < 6 Then
				'Xunit
				vstep = 10 * CInt(GridStep(i) / 10)
				If vstep < 10 Then vstep = 5
				Exit Do
			Else
				i = i + 1
			End If
		Loop Until i = 31
		' Starts at vstep rather than at Xcmin. Positions left of the plot area, or within one
		' Xunit of either edge, are filtered out by the test below.
		For hpos = vstep To Xcmax(gd) Step vstep
			gpos = XConvert(hpos)
			If (gpos > gl(gd) + Xunit(gd) And gpos < gr(gd) - Xunit(gd)) Then
				If vstep > 4 Then
					cstr_ = Format(hpos, "####0")
				Else
					cstr_ = Format(hpos, "##0.0")
				End If
				szf(gd) = Curve_Grf(gd).MeasureString(cstr_, cFont(gd))
				cpos = gpos - szf(gd).Width / 2
				'Grid lines
				Curve_Grf(gd).DrawLine(Pens.Silver, gpos, gt(gd), gpos, gb(gd))
				'Ticks
				Curve_Grf(gd).DrawLine(Pens.Black, gpos, gb(gd), gpos, gb(gd) + Yunit(gd))
				Curve_Grf(gd).DrawString(cstr_, cFont(gd), Brushes.Black, cpos, gb(gd) + 2 * Yunit(gd))

				' cpos ends just right of the last label drawn, so the "ms" caption is pushed past
				' it when needed.
				cpos = cpos + szf(gd).Width + Xunit(gd)
			End If
		Next hpos
		'Last X
		gpos = gr(gd) + 2 * Xunit(gd)
		If gpos < cpos Then gpos = cpos
		Curve_Grf(gd).DrawString("ms", cFontBold(gd), Brushes.Black, gpos, gb(gd) + 2 * Yunit(gd))

	End Sub

	''' <summary>
	''' Overlays the evaluation marks: the zero-pressure line and a dark red line at time tz. It
	''' also draws the dP/dt slope line up to Pex, a star at the point (wpx, wpy) and a cross at
	''' (tp, Pex).
	''' </summary>
	Private Sub DrawEvaluation()
		Dim dx, dy As Single

		dx = Xunit(gd)
		dy = Yunit(gd)
		' On Error is placed after the dx and dy assignments, so an error in them is not covered
		' by it.
		On Error Resume Next
		Dim txt_i As Single
		Dim txt_x0 As Single
		Dim txt_y0 As Single
		Dim txt_x1 As Single
		Dim txt_y1 As Single
		Dim p0 As Single
		Dim p1 As Single
		Dim t0 As Single


		p0 = YConvert(0)
		If p0 > gt(gd) And p0 < gb(gd) Then
			Curve_Grf(gd).DrawLine(Pens.Black, gl(gd), p0, gr(gd), p0)
		End If
		t0 = XConvert(Ktests(ti).tz)
		If t0 > gl(gd) And t0 < gr(gd) Then
			Curve_Grf(gd).DrawLine(Pens.DarkRed, t0, gt(gd), t0, gb(gd))
		End If
		' The slope line passes through (wpx, wpy) with slope dPdt. dPdt is per second and X is in
		' ms, hence the factor 1000. Example: wpy 5, dPdt 250, wpx 40 and Ycmin at or below 0 give
		' a start at x = 40-5*1000/250 = 20 ms. With Pex 8, the end is at 40+3*4 = 52 ms.
		If Ktests(ti).dPdt > 0 Then
			If Ycmin(gd) < Ktests(ti).Pex Then
				' The line starts where it crosses Ycmin if Ycmin is positive, otherwise where it
				' crosses zero pressure. p1 is that start's pixel Y.
				If 0 < Ycmin(gd) Then
					p1 = YConvert(Ycmin(gd))
					txt_x0 = XConvert(Ktests(ti).wpx - (Ktests(ti).wpy - Ycmin(gd)) * 1000 / Ktests(ti).dPdt)

				Else
					p1 = YConvert(0)
					txt_x0 = XConvert(Ktests(ti).wpx - Ktests(ti).wpy * 1000 / Ktests(ti).dPdt)
				End If
				' txt_i holds the pixel Y at Pex and txt_y0 holds the pixel X where the line
				' reaches Pex.
				txt_i = YConvert(Ktests(ti).Pex)
				txt_y0 = XConvert(Ktests(ti).wpx + (Ktests(ti).Pex - Ktests(ti).wpy) * 1000 / Ktests(ti).dPdt)
				' When the end passes the right edge, it is cut at gr. Linear interpolation then
				' gives the pixel Y there, txt_x1. The line is drawn only if both ends lie inside
				' the plot area.
				If txt_y0 > gr(gd) Then
					txt_y1 = gr(gd)
					txt_x1 = txt_i - (txt_i - p1) / (txt_y0 - txt_x0) * (txt_y0 - txt_y1)
					If ((txt_x0 >= gl(gd) And txt_x0 <= gr(gd) And txt_y1 >= gl(gd) And txt_y1 <= gr(gd) And p1 >= gt(gd) And p1 <= gb(gd) And txt_x1 >= gt(gd) And txt_x1 <= gb(gd))) Then
						Curve_Grf(gd).DrawLine(Pens.DarkBlue, txt_x0, p1, txt_y1, txt_x1)
					End If
				Else
					If (txt_x0 >= gl(gd) And txt_x0 <= gr(gd) And txt_y0 >= gl(gd) And txt_y0 <= gr(gd) And p1 >= gt(gd) And p1 <= gb(gd) And txt_i >= gt(gd) And txt_i <= gb(gd)) Then
						Curve_Grf(gd).DrawLine(Pens.DarkBlue, txt_x0, p1, txt_y0, txt_i)
					End If
				End If
			End If
		End If
		' The star at the slope point is shown only when wpx is positive and Evaluation is below 3
		' (not manual). It is drawn only if it sits at least one unit inside every edge.
		If (Ktests(ti).wpx > 0 And Ktests(ti).Evaluation < 3) Then
			txt_x0 = XConvert(Ktests(ti).wpx)
			txt_i = YConvert(Ktests(ti).wpy)
			If txt_x0 > gl(gd) + dx And txt_x0 < gr(gd) - dx Then
				If txt_i > gt(gd) + dy And txt_i < gb(gd) - dy Then
					Curve_Grf(gd).DrawLine(Pens.DarkBlue, txt_x0 - dx, txt_i, txt_x0 + dx, txt_i)
					Curve_Grf(gd).DrawLine(Pens.DarkBlue, txt_x0, txt_i - dy, txt_x0, txt_i + dy)
					Curve_Grf(gd).DrawLine(Pens.DarkBlue, txt_x0 - dx, txt_i - dy, txt_x0 + dx, txt_i + dy)
					Curve_Grf(gd).DrawLine(Pens.DarkBlue, txt_x0 - dx, txt_i + dy, txt_x0 + dx, txt_i - dy)
				End If
			End If
		End If
		' A plus-shaped mark at time tp on the Pex level, with the same inner-margin check.
		txt_x0 = XConvert(Ktests(ti).tp)
		txt_i = YConvert(Ktests(ti).Pex)
		If txt_x0 > gl(gd) + dx And txt_x0 < gr(gd) - dx Then
			If txt_i > gt(gd) + dy And txt_i < gb(gd) - dy Then
				Curve_Grf(gd).DrawLine(Pens.DarkBlue, txt_x0 - dx, txt_i, txt_x0 + dx, txt_i)
				Curve_Grf(gd).DrawLine(Pens.DarkBlue, txt_x0, txt_i - dy, txt_x0, txt_i + dy)
			End If
		End If

	End Sub
	'********************************************
	Private Sub DrawWindow()
		On Error Resume Next
		m_X1 = XConvert(Ktests(ti).P_Xmin)
		m_X2 = XConvert(Ktests(ti).P_Xmax)
		m_Y1 = YConvert(Ktests(ti).P_Ymin)
		m_Y2 = YConvert(Ktests(ti).P_Ymax)
		mrect(0).X = m_X1 : mrect(0).Y = m_Y1
		mrect(1).X = m_X1 : mrect(1).Y = m_Y2
		mrect(2).X = m_X2 : mrect(2).Y = m_Y2
		mrect(3).X = m_X2 : mrect(3).Y = m_Y1
		mrect(4).X = m_X1 : mrect(4).Y = m_Y1
		rect_pen.DashStyle = Drawing.Drawing2D.DashStyle.Dash
		Curve_Grf(gd).DrawLines(rect_pen, mrect)

	End Sub
	''' <summary>
	''' Draws pressure_1 in red and pressure_2 in blue for samples xi to xe. When Evaluation is 0 it
	''' adds their average in dark green, and it can add a scaled dP/dt trace in gray. Each segment
	''' joins sample k-1 to sample k at X = k*sampling.
	''' </summary>
	Private Sub DrawCurves(ByVal xi As Integer, ByVal xe As Integer, ByVal sampling As Single)
		Dim x2, y1, y2 As Single
		Dim k As Integer
		Dim p(1) As PointF
		On Error Resume Next
		If xi < 1 Then
			xi = 1
		End If
		If xe > 500 Then
			xe = 500
		End If
		' At least three samples are needed, otherwise nothing is drawn.
		If xe - xi < 2 Then
			Exit Sub
		End If

		' Stored samples are divided by 100 to give bar, and the average divides the sum by 200. A
		' segment is drawn only when both of its ends are above Ycmin, so points below the visible
		' range leave gaps.
		y2 = (Ktests(ti).pressure_1(xi)) / 100
		p(0).Y = YConvert(y2)
		p(0).X = XConvert(xi * sampling)
		For k = xi + 1 To xe
			x2 = k * sampling
			y1 = (Ktests(ti).pressure_1(k)) / 100
			p(1).X = XConvert(x2)
			p(1).Y = YConvert(y1)
			If (y1 > Ycmin(gd) And y2 > Ycmin(gd)) Then
				Curve_Grf(gd).DrawLines(Pens.Red, p)
			End If
			p(0).X = p(1).X
			p(0).Y = p(1).Y
			y2 = y1
		Next k
		y2 = (Ktests(ti).pressure_2(xi)) / 100
		p(0).Y = YConvert(y2)
		p(0).X = XConvert(xi * sampling)
		For k = xi + 1 To xe
			x2 = k * sampling
			y1 = (Ktests(ti).pressure_2(k)) / 100
			p(1).X = XConvert(x2)
			p(1).Y = YConvert(y1)
			If (y1 > Ycmin(gd) And y2 > Ycmin(gd)) Then
				Curve_Grf(gd).DrawLines(Pens.Blue, p)
			End If
			p(0).X = p(1).X
			p(0).Y = p(1).Y
			y2 = y1
		Next k
		If Ktests(ti).Evaluation = 0 Then
			y2 = (Ktests(ti).pressure_1(xi) + Ktests(ti).pressure_2(xi)) / 200
			p(0).Y = YConvert(y2)
			p(0).X = XConvert(xi * sampling)
			For k = xi + 1 To xe
				x2 = k * sampling
				y1 = (Ktests(ti).pressure_1(k) + Ktests(ti).pressure_2(k)) / 200
				p(1).X = XConvert(x2)
				p(1).Y = YConvert(y1)
				If (y1 > Ycmin(gd) And y2 > Ycmin(gd)) Then
					Curve_Grf(gd).DrawLines(Pens.DarkGreen, p)
				End If
				p(0).X = p(1).X
				p(0).Y = p(1).Y
				y2 = y1
			Next k
		End If
		Dim dpmax As Single
		Dim FA As Single
		Dim FB As Single
		Dim FC As Single
		Dim FD As Single
		Dim cfact As Single
		' The derivative trace is drawn only when K_USER.Show_dPdt is set and there are more than
		' 12 samples. The loops start at xi+11 so that k-6 stays at 6 or above.
		If K_USER.Show_dPdt Then

			If (xe - xi > 12) Then
				dpmax = 0.0
				For k = xi + 11 To xe
					FA = (Ktests(ti).pressure_1(k - 1) + Ktests(ti).pressure_1(k - 2) + Ktests(ti).pressure_1(k - 3) - Ktests(ti).pressure_1(k - 4) - Ktests(ti).pressure_1(k - 5) - Ktests(ti).pressure_1(k - 6))
					FB = FA + (Ktests(ti).pressure_1(k) - Ktests(ti).pressure_1(k - 6))
					FC = (Ktests(ti).pressure_2(k - 1) + Ktests(ti).pressure_2(k - 2) + Ktests(ti).pressure_2(k - 3) - Ktests(ti).pressure_2(k - 4) - Ktests(ti).pressure_2(k - 5) - Ktests(ti).pressure_2(k - 6))
					FD = FC + (Ktests(ti).pressure_2(k) - Ktests(ti).pressure_2(k - 6))
					' The FA and FC terms cancel, so y1 is half the sum of both channels'
					' six-sample differences, p(k)-p(k-6). Example: a rise of 60 raw units on each
					' channel gives 60, and 60*25/6 = 250.
					y1 = 0.5 * (FB + FD - FA - FC)
					y1 = y1 * 25 / 6 ' bar/sec or mbar/msec
					If dpmax < y1 Then dpmax = y1
				Next k
				' The first pass finds the peak rate, with a floor of 10. cfact then scales the
				' peak to 80% of Ycmax, so the trace shares the pressure axis.
				If dpmax < 10 Then
					dpmax = 10
				End If
				cfact = (0.8 * Ycmax(gd)) / dpmax
				p(0).Y = YConvert(0)
				p(0).X = XConvert(xi * sampling)
				For k = xi + 11 To xe
					FA = (Ktests(ti).pressure_1(k - 1) + Ktests(ti).pressure_1(k - 2) + Ktests(ti).pressure_1(k - 3) - Ktests(ti).pressure_1(k - 4) - Ktests(ti).pressure_1(k - 5) - Ktests(ti).pressure_1(k - 6))
					FB = FA + (Ktests(ti).pressure_1(k) - Ktests(ti).pressure_1(k - 6))
					FC = (Ktests(ti).pressure_2(k - 1) + Ktests(ti).pressure_2(k - 2) + Ktests(ti).pressure_2(k - 3) - Ktests(ti).pressure_2(k - 4) - Ktests(ti).pressure_2(k - 5) - Ktests(ti).pressure_2(k - 6))
					FD = FC + (Ktests(ti).pressure_2(k) - Ktests(ti).pressure_2(k - 6))
					y1 = 0.5 * (FB + FD - FA - FC)
					y1 = y1 * 25 / 6 ' bar/sec or mbar/msec
					y1 = cfact * y1

					x2 = k * sampling

					p(1).X = XConvert(x2)
					p(1).Y = YConvert(y1)
					If (y1 > Ycmin(gd) And y2 > Ycmin(gd)) Then
						' Segments of zero length in pixels are skipped.
						If (p(0).X <> p(1).X Or p(0).Y <> p(1).Y) Then
							Curve_Grf(gd).DrawLines(Pens.DarkGray, p)
						End If
					End If
					p(0).X = p(1).X
					p(0).Y = p(1).Y
					y2 = y1
				Next k
			End If

		End If
	End Sub
	''' <summary>
	''' Maps a time in ms to a pixel X in slot gd. Example: gl 0, Xcmin 0 and fx 4.4 map 10 ms to
	''' 44.
	''' </summary>
	Public Function XConvert(ByVal xreal As Single) As Single
		'xreal are read on datagrid as milliseconds rad
		XConvert = gl(gd) + fx(gd) * (xreal - Xcmin(gd))
	End Function
	''' <summary>
	''' Maps pressure to a pixel Y that grows downward from gb. Example: gb 368, Ycmin 0 and fy 36.8
	''' map 5 bar to 184.
	''' </summary>
	Public Function YConvert(ByVal yreal As Single) As Single
		YConvert = gb(gd) - fy(gd) * (yreal - Ycmin(gd))
	End Function
	''' <summary>
	''' Inverse of XConvert. fx must be non-zero, which the span widening in the refresh routines
	''' ensures.
	''' </summary>
	Public Function XConvert_to_real(ByVal Xpic As Single) As Single
		'X are stored in millisec
		XConvert_to_real = Xcmin(gd) + (Xpic - gl(gd)) / fx(gd)
	End Function
	''' <summary>
	''' Inverse of YConvert. With the numbers above, pixel 184 maps back to 5 bar.
	''' </summary>
	Public Function YConvert_to_real(ByVal Ypic As Single) As Single
		YConvert_to_real = Ycmin(gd) + (gb(gd) - Ypic) / fy(gd)
	End Function

End Module
