' Renders measurement charts of the current process into off-screen bitmaps for three targets: the
' two main-window fields, the report picture and the print picture. Each Init_ routine sizes one
' target slot, storing its plot rectangle, tick unit and fonts in arrays indexed by gd_Screen,
' gd_Report or gd_Print. The matching Refresh_ routine sets the shared gd to that slot, clears a
' page, calls Draw_Graph and hands the bitmap to the control. Draw_Graph loads values through
' Get_Values into the shared K_GBL.xreala/yreala arrays, sorts them by x, scales both axes and
' draws grid, labels, points and lines through XConvert and YConvert, which also read gd. An Init_
' call must precede any refresh of its slot.
Option Strict Off
Option Explicit On

Module K_GRAPH

	''' <summary>
	''' Slot indices into every per-target array below; gd holds one of them while a graph is drawn.
	''' </summary>
	Public Const gd_Screen As Integer = 0
	Public Const gd_Report As Integer = 1
	Public Const gd_Print As Integer = 2

	''' <summary>
	''' X value at which the Pm reference symbol is drawn when Y shows Pm and X shows concentration.
	''' </summary>
	Public PexX As Single
	Public dPdtX As Single
	Public t1X As Single
	Public fsi As Short

	' globale interne Variable (private bei Basic 7.0)
	Dim Graph_Bmp(2, 1) As Bitmap '  screens (3) with 2 pages (maximum) (used for several graphics)
	''' <summary>
	''' Drawing surfaces created from the bitmaps; all grid, text and point output goes here, never
	''' straight to a control.
	''' </summary>
	Dim Graph_Grf(2, 1) As Graphics '  Screens and pages
	Dim Graph_Obj(2, 1) As Graphics '  Screens and pages
	''' <summary>
	''' Plot frame per slot, filled white before drawing and outlined black afterwards.
	''' </summary>
	Dim Graph_Rect(2) As Rectangle
	''' <summary>
	''' Bitmap size (gpw, gph) and plot area (left, right, top, bottom, width, height) in pixels;
	''' the margin right of and below the plot holds the labels.
	''' </summary>
	Dim gpw(2) As Single '  Area : width, height, boundaries
	Dim gph(2) As Single
	Dim ggw(2) As Single
	Dim ggh(2) As Single
	Dim ggl(2) As Single
	Dim ggr(2) As Single
	Dim ggt(2) As Single
	Dim ggb(2) As Single
	''' <summary>
	''' Data range of each axis; XConvert and YConvert map this range onto the plot area.
	''' </summary>
	Dim gXmin(2) As Single
	Dim gXmax(2) As Single
	Dim gYmax(2) As Single
	Dim gYmin(2) As Single
	''' <summary>
	''' Tick and marker size in pixels, 2% of the plot height; X uses the same length so symbols
	''' stay square.
	''' </summary>
	Dim gYunit(2) As Single '  Units: Y = 0.02*ggh, X = Y unit
	Dim gXunit(2) As Single
	''' <summary>
	''' Pixels per data unit, plot size divided by the data range, recomputed on each Draw_Graph.
	''' </summary>
	Dim gfy(2) As Single
	Dim gfx(2) As Single
	''' <summary>
	''' Half the height of a measured "Y", subtracted from a tick's y so its label is vertically
	''' centred on the tick line.
	''' </summary>
	Dim gYTextCorr(2) As Single  '  Y text correction
	Dim gFontBold(2) As Font
	Dim gFont(2) As Font
	''' <summary>
	''' Scratch text measurement, overwritten for every label that is positioned.
	''' </summary>
	Dim gszf(2) As SizeF

	'  globale interne Variable (public)
	Public gd As Integer = 0


	''' <summary>
	''' Prepares the screen slot with one bitmap per main-window field; the geometry comes from
	''' GrField0 alone, so both fields are assumed to share a size.
	''' </summary>
	Public Sub Init_Screen_Graph()

		Dim a As Integer

		a = gd_Screen
		Graph_Bmp(a, 0) = New Bitmap(K_MAIN.GrField0.ClientRectangle.Width, K_MAIN.GrField0.ClientRectangle.Height)
		Graph_Bmp(a, 1) = New Bitmap(K_MAIN.GrField1.ClientRectangle.Width, K_MAIN.GrField1.ClientRectangle.Height)

		Graph_Obj(a, 0) = K_MAIN.GrField0.CreateGraphics()
		Graph_Obj(a, 1) = K_MAIN.GrField1.CreateGraphics()

		Graph_Grf(a, 0) = System.Drawing.Graphics.FromImage(Graph_Bmp(a, 0))
		Graph_Grf(a, 1) = System.Drawing.Graphics.FromImage(Graph_Bmp(a, 1))

		gpw(a) = Graph_Bmp(a, 0).Width
		gph(a) = Graph_Bmp(a, 0).Height
		' Plot area takes the left 84% and top 89% of the bitmap. Example: 500x400 px gives ggr =
		' 420, ggb = 356 and a unit of 0.02*356 = 7.12 px.
		ggt(a) = 0
		ggb(a) = 0.89! * gph(a)
		ggl(a) = 0
		ggr(a) = 0.84! * gpw(a)
		ggw(a) = ggr(a) - ggl(a)
		ggh(a) = ggb(a) - ggt(a)

		gYunit(a) = 0.02! * ggh(a)
		gXunit(a) = gYunit(a)

		gFontBold(a) = New Font(K_MAIN.Font, System.Drawing.FontStyle.Bold) 'get the new text height
		gFont(a) = New Font(K_MAIN.Font, System.Drawing.FontStyle.Regular) 'get the new text height

		Graph_Rect(a).X = CInt(ggl(a))
		Graph_Rect(a).Y = CInt(ggt(a))
		Graph_Rect(a).Width = CInt(ggw(a))
		Graph_Rect(a).Height = CInt(ggh(a))

		gszf(a) = Graph_Grf(a, 0).MeasureString("Y", gFont(a))
		gYTextCorr(a) = gszf(a).Height / 2

	End Sub

	''' <summary>
	''' Same layout as the screen slot, but both pages belong to the single report picture, the plot
	''' keeps 83% of the width and the font comes from rep_graph_font.
	''' </summary>
	Public Sub Init_Report_Graph()

		Dim a As Integer

		a = gd_Report
		Graph_Bmp(a, 0) = New Bitmap(K_REP.picGraph.ClientRectangle.Width, K_REP.picGraph.ClientRectangle.Height)
		Graph_Bmp(a, 1) = New Bitmap(K_REP.picGraph.ClientRectangle.Width, K_REP.picGraph.ClientRectangle.Height)

		Graph_Obj(a, 0) = K_REP.picGraph.CreateGraphics
		Graph_Obj(a, 1) = K_REP.picGraph.CreateGraphics

		Graph_Grf(a, 0) = System.Drawing.Graphics.FromImage(Graph_Bmp(a, 0))
		Graph_Grf(a, 1) = System.Drawing.Graphics.FromImage(Graph_Bmp(a, 1))

		gpw(a) = Graph_Bmp(a, 0).Width
		gph(a) = Graph_Bmp(a, 0).Height
		ggt(a) = 0
		ggb(a) = 0.89! * gph(a)
		ggl(a) = 0
		ggr(a) = 0.83! * gpw(a)
		ggw(a) = ggr(a) - ggl(a)
		ggh(a) = ggb(a) - ggt(a)

		gYunit(a) = 0.02! * ggh(a)
		gXunit(a) = gYunit(a)

		gFontBold(a) = New Font(K_MAIN.rep_graph_font.Font, System.Drawing.FontStyle.Bold) 'get the new text height
		gFont(a) = New Font(K_MAIN.rep_graph_font.Font, System.Drawing.FontStyle.Regular) 'get the new text height

		Graph_Rect(a).X = CInt(ggl(a))
		Graph_Rect(a).Y = CInt(ggt(a))
		Graph_Rect(a).Width = CInt(ggw(a))
		Graph_Rect(a).Height = CInt(ggh(a))

		gszf(a) = Graph_Grf(a, 0).MeasureString("Y", gFont(a))
		gYTextCorr(a) = gszf(a).Height / 2

	End Sub

	''' <summary>
	''' Print slot: both pages sized to picPrint, with a larger plot share (88% wide, 92% high) and
	''' the main form's font.
	''' </summary>
	Public Sub Init_Print_Graph()

		Dim a As Integer

		a = gd_Print
		Graph_Bmp(a, 0) = New Bitmap(K_MAIN.picPrint.ClientRectangle.Width, K_MAIN.picPrint.ClientRectangle.Height)
		Graph_Bmp(a, 1) = New Bitmap(K_MAIN.picPrint.ClientRectangle.Width, K_MAIN.picPrint.ClientRectangle.Height)

		Graph_Obj(a, 0) = K_MAIN.picPrint.CreateGraphics
		Graph_Obj(a, 1) = K_MAIN.picPrint.CreateGraphics

		Graph_Grf(a, 0) = System.Drawing.Graphics.FromImage(Graph_Bmp(a, 0))
		Graph_Grf(a, 1) = System.Drawing.Graphics.FromImage(Graph_Bmp(a, 1))

		gpw(a) = Graph_Bmp(a, 0).Width
		gph(a) = Graph_Bmp(a, 0).Height
		ggt(a) = 0
		ggb(a) = 0.92! * gph(a)
		ggl(a) = 0
		ggr(a) = 0.88! * gpw(a)
		ggw(a) = ggr(a) - ggl(a)
		ggh(a) = ggb(a) - ggt(a)

		gYunit(a) = 0.02! * ggh(a)
		gXunit(a) = gYunit(a)

		gFontBold(a) = New Font(K_MAIN.Font, System.Drawing.FontStyle.Bold)  'get the new text height
		gFont(a) = New Font(K_MAIN.Font, System.Drawing.FontStyle.Regular)  'get the new text height

		Graph_Rect(a).X = CInt(ggl(a))
		Graph_Rect(a).Y = CInt(ggt(a))
		Graph_Rect(a).Width = CInt(ggw(a))
		Graph_Rect(a).Height = CInt(ggh(a))

		gszf(a) = Graph_Grf(a, 0).MeasureString("Y", gFont(a))
		gYTextCorr(a) = gszf(a).Height / 2

	End Sub

	''' <summary>
	''' Redraws both screen pages, page 0 into GrField0 and page 1 into GrField1; the frame is drawn
	''' after the data so it lies on top of grid lines.
	''' </summary>
	Public Sub Refresh_Screen_Graph()

		gd = gd_Screen
		Graph_Grf(gd, 0).Clear(System.Drawing.SystemColors.Control)
		Graph_Grf(gd, 0).FillRectangle(System.Drawing.Brushes.White, Graph_Rect(gd))
		Draw_Graph((0))
		Graph_Grf(gd, 0).DrawRectangle(System.Drawing.Pens.Black, Graph_Rect(gd))
		K_MAIN.GrField0.Image = Graph_Bmp(gd, 0)

		Graph_Grf(gd, 1).Clear(System.Drawing.SystemColors.Control)
		Graph_Grf(gd, 1).FillRectangle(System.Drawing.Brushes.White, Graph_Rect(gd))
		Draw_Graph((1))
		Graph_Grf(gd, 1).DrawRectangle(System.Drawing.Pens.Black, Graph_Rect(gd))
		K_MAIN.GrField1.Image = Graph_Bmp(gd, 1)

	End Sub

	''' <summary>
	''' Draws only page ix (0 or 1) for the report, showing it in picGraph, then returns gd to the
	''' screen slot so later screen drawing uses screen geometry.
	''' </summary>
	Public Sub Refresh_Report_Graph(ByVal ix As Integer)

		gd = gd_Report
		Graph_Grf(gd, ix).Clear(System.Drawing.Color.White)
		Graph_Grf(gd, ix).FillRectangle(System.Drawing.Brushes.White, Graph_Rect(gd))

		Call Draw_Graph((ix))

		Graph_Grf(gd, ix).DrawRectangle(System.Drawing.Pens.Black, Graph_Rect(gd))

		K_REP.picGraph.Image = Graph_Bmp(gd, ix)
		gd = gd_Screen

	End Sub

	''' <summary>
	''' Print counterpart of Refresh_Report_Graph, with the print geometry and picPrint as output.
	''' </summary>
	Public Sub Refresh_Print_Graph(ByVal ix As Integer)

		gd = gd_Print
		Graph_Grf(gd, ix).Clear(System.Drawing.Color.White)
		Graph_Grf(gd, ix).FillRectangle(System.Drawing.Brushes.White, Graph_Rect(gd))

		Call Draw_Graph((ix))

		Graph_Grf(gd, ix).DrawRectangle(System.Drawing.Pens.Black, Graph_Rect(gd))

		K_MAIN.picPrint.Image = Graph_Bmp(gd, ix)
		gd = gd_Screen

	End Sub

	''' <summary>
	''' Draws one complete chart on page dest of slot gd: axis types come from the Pic1 or Pic2
	''' settings of process K_GBL.fs, and the axes are scaled from the loaded values.
	''' </summary>
	Public Sub Draw_Graph(ByVal dest As Integer) 'dest is the graph page 0-1

		Dim Sfy As String
		Dim ffy As Integer '  Textformat y
		Dim yval As Single '  ypos in real values
		Dim yunit As Single
		Dim ypos As Single '  y position in pixel values
		Dim ytext As String
		Dim Sfx As String
		Dim ffx As Integer '  Textformat x
		Dim xval As Single
		' Sized by gd, so index gd always exists for the current slot.
		Dim xspacing(gd) As Single
		Dim xpos As Single '  x position in pixel values
		Dim XParXfPos As Single         '  xfpos to check Conc. if xfpos = XPar
		Dim XParValue As Single         '  number of equal XPar values

		Dim ix As Integer
		Dim cPcsX As Integer
		Dim cPcsY As Integer
		Dim XParCnt As Integer
		Dim YParCnt As Integer
		Dim XPar_Next_i As Integer
		Dim Yreal(gd) As Single
		Dim Xreal, Xi, Yi As Single
		Dim popsP, popsX As Single
		Dim SColBr As System.Drawing.SolidBrush
		Dim MColP As System.Drawing.Pen
		Dim XColP As System.Drawing.Pen
		Dim ipen As System.Drawing.Pen
		Dim tInt As Single '  temporary variable for certain purposes
		Dim Xpl_Old As Single
		Dim Xpl_New As Single

		' Any runtime error skips to the next statement, so drawing carries on with whatever
		' values exist.
		On Error Resume Next

		Dim XFptr As Short
		Dim YFptr As Short

		Select Case dest
			Case 0
				XFptr = K_FILE.Kproc(K_GBL.fs).Pic1_X
				YFptr = K_FILE.Kproc(K_GBL.fs).Pic1_Y
			Case 1
				XFptr = K_FILE.Kproc(K_GBL.fs).Pic2_X
				YFptr = K_FILE.Kproc(K_GBL.fs).Pic2_Y
		End Select

		' Y values are loaded before X values; a format of 0 means the type cannot be labelled,
		' and the chart stays empty apart from the background and frame the caller draws.
		Sfy = Get_XY_Label(YFptr, K_FILE.Kproc(K_GBL.fs).XParName, K_FILE.Kproc(K_GBL.fs).ConcType)
		ffy = Get_XY_Format(YFptr, K_FILE.Kproc(K_GBL.fs).XParMax, K_FILE.Kproc(K_GBL.fs).ConcType)
		If ffy = 0 Then
			Exit Sub
		End If
		YParCnt = Get_Values(YFptr, False)
		Sfx = Get_XY_Label(XFptr, K_FILE.Kproc(K_GBL.fs).XParName, K_FILE.Kproc(K_GBL.fs).ConcType)
		ffx = Get_XY_Format(XFptr, K_FILE.Kproc(K_GBL.fs).XParMax, K_FILE.Kproc(K_GBL.fs).ConcType)
		If ffx = 0 Then
			Exit Sub
		End If
		' From here on, xreala and yreala hold the X and Y values of the same tests at the same
		' indices.
		XParCnt = Get_Values(XFptr, True)

		' Reorders both arrays together by ascending x so lines run left to right and equal x
		' values become neighbours for the averaging below.
		Sort_Values((XParCnt))

		'  ********************************************************
		'  define x-axis scaling

		If XFptr = 1 Then
			' Test-number axis: fixed 0 to TestCnt, but at least 0 to 10 so a few tests do not
			' fill the width.
			gXmin(gd) = 0
			gXmax(gd) = K_FILE.Kproc(K_GBL.fs).TestCnt
			If gXmax(gd) < 10 Then
				gXmax(gd) = 10
			End If
			GoTo X_Found
		End If

		If XFptr = 8 Then
			' Fixed natural-log range matching the logarithmic labels drawn further down.
			gXmax(gd) = 9.21!  ' ln (10'000)
			gXmin(gd) = -6.9078!  ' ln (0.001)
			GoTo X_Found
		End If

		' Other types: the range starts at 0 and ends at the largest value; negative values fall
		' left of the plot.
		If XFptr > 0 Then
			gXmax(gd) = 0
			gXmin(gd) = 0
			If XParCnt > 0 Then
				cPcsX = 1
				Do While cPcsX <= XParCnt
					If gXmax(gd) < K_GBL.xreala(cPcsX) Then
						gXmax(gd) = K_GBL.xreala(cPcsX)
					End If
					cPcsX = cPcsX + 1
				Loop
			End If
		End If
X_Found:
		If gXmax(gd) = 0 Then
			gXmax(gd) = 10
		End If
		' Types 1, 8, 11 and 12 keep their exact maximum; the rest are rounded up to a round
		' number by Get_Scale.
		If XFptr <> 1 And XFptr <> 8 And XFptr <> 11 And XFptr <> 12 Then gXmax(gd) = Get_Scale(gXmax(gd))

		gfx(gd) = ggw(gd) / (gXmax(gd) - gXmin(gd))
		' Five equal divisions; the fifth tick lies on the right edge.
		xspacing(gd) = (gXmax(gd) - gXmin(gd)) / 5


		'  define y-axis scaling
		'  *********************
		'  **********************************************************

		If YFptr = 1 Then
			gYmin(gd) = 0
			' Unlike the X axis, no 10-test minimum here; a TestCnt of 0 reaches the 10 default
			' below.
			gYmax(gd) = K_FILE.Kproc(K_GBL.fs).TestCnt
			GoTo Y_Found
		End If

		If YFptr = 8 Then
			gYmax(gd) = 13.816!  ' ln (1'000'000)
			gYmin(gd) = -9.21!  ' ln (0.0001)
			GoTo Y_Found
		End If

		If YFptr > 0 Then
			gYmax(gd) = 0
			gYmin(gd) = 0
			If YParCnt > 0 Then
				cPcsY = 1
				Do While cPcsY <= YParCnt
					If gYmax(gd) < K_GBL.yreala(cPcsY) Then gYmax(gd) = K_GBL.yreala(cPcsY)
					cPcsY = cPcsY + 1
				Loop
				' Headroom above the highest point. Example: max 42 becomes 46.2, Get_Scale then
				' gives 50, so the Y ticks are 10, 20, 30 and 40.
				gYmax(gd) *= 1.1! '  do expand graph to 110% of max.
			End If
		End If

Y_Found:
		If gYmax(gd) = 0 Then gYmax(gd) = 10
		If YFptr <> 8 Then gYmax(gd) = Get_Scale(gYmax(gd))

		' The tick loop runs 1 to 4 only: 0 would lie on the bottom edge and 5 on the top edge.
		gfy(gd) = ggh(gd) / (gYmax(gd) - gYmin(gd))
		yunit = (gYmax(gd) - gYmin(gd)) / 5
		For ix = 1 To 4

			yval = ix * yunit
			If YFptr <> 8 Then
				Select Case ffy
					Case 1
						ytext = Format(yval, "###0")

					Case 10
						ytext = Format(yval, "##0.0")

					Case 100
						ytext = Format(yval, "#0.0")

					Case Else
						ytext = ""
				End Select
			Else
				' Log axis labels sit on natural logs of decades: ln 0.01 = -4.605, ln 1 = 0, ln
				' 100 = 4.605, ln 10000 = 9.21.
				Select Case ix
					Case 1
						ytext = "10m"
						yval = -4.605!
					Case 2
						ytext = "1"
						yval = 0
					Case 3
						ytext = "100"
						yval = 4.605!
					Case Else
						ytext = "10k"
						yval = 9.21!
				End Select
			End If
			ypos = YConvert(yval)
			' Grid lines closer than one unit to the top or bottom are dropped; labels within four
			' units of the top are also dropped so they do not collide with the axis caption drawn
			' there.
			If ypos > ggt(gd) + gYunit(gd) And ypos < ggb(gd) - gYunit(gd) Then 'is pos still in graph area ?
				Graph_Grf(gd, dest).DrawLine(System.Drawing.Pens.Silver, ggl(gd), ypos, ggr(gd), ypos)
				Graph_Grf(gd, dest).DrawLine(System.Drawing.Pens.Black, ggr(gd), ypos, ggr(gd) + gXunit(gd), ypos)
				If ypos > ggt(gd) + 4 * gYunit(gd) Then Graph_Grf(gd, dest).DrawString(ytext, gFont(gd), System.Drawing.Brushes.Black, ggr(gd) + 2 * gXunit(gd), ypos - gYTextCorr(gd)) 'text for this line
			End If
		Next
		' Y caption sits at the top of the right margin.
		Graph_Grf(gd, dest).DrawString(Sfy, gFontBold(gd), System.Drawing.Brushes.Black, ggr(gd) + 2 * gXunit(gd), ggt(gd) + gYTextCorr(gd))

		' add x-text
		'  -------------------
		If XFptr = 11 Or XFptr = 12 Then
			' Xpl_Old is the first free x pixel after the last label, starting two units in from
			' the left edge. A tick is drawn only when its centred label would begin past that
			' point, so crowded values lose their ticks rather than overlapping.
			Xpl_Old = ggl(gd) + 2 * gXunit(gd)
			For ix = 1 To XParCnt
				xval = K_GBL.xreala(ix)
				xpos = XConvert(xval)
				If xpos > Xpl_Old Then
					Select Case ffx
						Case 1
							ytext = Format(xval, "###0")
						Case 10
							ytext = Format(xval, "##0.0")
						Case 100
							ytext = Format(xval, "#0.0")
						Case Else
							ytext = ""
					End Select
					' calculate necessary space for text in pixels
					gszf(gd) = Graph_Grf(gd, dest).MeasureString(ytext, gFont(gd))
					tInt = xpos - (gszf(gd).Width / 2)
					If tInt > Xpl_Old Then
						Graph_Grf(gd, dest).DrawLine(System.Drawing.Pens.Silver, xpos, ggt(gd), xpos, ggb(gd))
						Graph_Grf(gd, dest).DrawLine(System.Drawing.Pens.Black, xpos, ggb(gd), xpos, ggb(gd) + gYunit(gd))
						Graph_Grf(gd, dest).DrawString(ytext, gFont(gd), System.Drawing.Brushes.Black, tInt, ggb(gd) + 2 * gYunit(gd))
						' Next label must start one unit beyond this one's right end.
						Xpl_Old = tInt + gszf(gd).Width + gXunit(gd)
					End If
				End If
			Next
		ElseIf XFptr = 8 Then 'Ln(Ie)
			' Fixed decade ticks for the log-energy axis, at the natural logs of 0.01 up to 10000
			' in steps of ln 10 = 2.303.
			For ix = 1 To 7
				Select Case ix
					Case 1
						ytext = "10m"
						xval = -4.605!
					Case 2
						ytext = "100m"
						xval = -2.303!
					Case 3
						ytext = "   1"
						xval = 0!
					Case 4
						ytext = " 10"
						xval = 2.303!
					Case 5
						ytext = "100"
						xval = 4.605!
					Case 6
						ytext = " 1k"
						xval = 6.908!
					Case Else
						ytext = "10k"
						xval = 9.21!
				End Select

				xpos = XConvert(xval)

				' calculate necessary space for text in pixels
				gszf(gd) = Graph_Grf(gd, dest).MeasureString(ytext, gFont(gd))
				tInt = xpos - (gszf(gd).Width / 2)

				Graph_Grf(gd, dest).DrawLine(System.Drawing.Pens.Silver, xpos, ggt(gd), xpos, ggb(gd))
				Graph_Grf(gd, dest).DrawLine(System.Drawing.Pens.Black, xpos, ggb(gd), xpos, ggb(gd) + gYunit(gd))
				Graph_Grf(gd, dest).DrawString(ytext, gFont(gd), System.Drawing.Brushes.Black, tInt, ggb(gd) + 2 * gYunit(gd))
				Xpl_Old = tInt + gszf(gd).Width + gXunit(gd) '  determine the position behind this text
			Next
		Else
			' Linear axis: ticks at 1 to 5 times xspacing, e.g. a range of 0 to 50 gives 10, 20,
			' 30, 40 and 50.
			For ix = 1 To 5
				xval = ix * xspacing(gd)
				Select Case ffx
					Case 1
						ytext = Format(xval, "###0")
					Case 10
						ytext = Format(xval, "##0.0")
					Case 100
						ytext = Format(xval, "#0.0")
					Case Else
						ytext = ""
				End Select
				xpos = XConvert(xval)
				' calculate necessary space for text in pixels

				gszf(gd) = Graph_Grf(gd, dest).MeasureString(ytext, gFont(gd))
				tInt = xpos - (gszf(gd).Width / 2)

				Graph_Grf(gd, dest).DrawLine(System.Drawing.Pens.Silver, xpos, ggt(gd), xpos, ggb(gd))
				Graph_Grf(gd, dest).DrawLine(System.Drawing.Pens.Black, xpos, ggb(gd), xpos, ggb(gd) + gYunit(gd))
				Graph_Grf(gd, dest).DrawString(ytext, gFont(gd), System.Drawing.Brushes.Black, tInt, ggb(gd) + 2 * gYunit(gd))
				Xpl_Old = tInt + gszf(gd).Width + gXunit(gd) '  determine the position behind this text


			Next
		End If
		' The X caption goes two units right of the plot, or after the last label when that
		' reaches further right.
		xpos = ggr(gd) + 2 * gXunit(gd) '  position the x-text 2 units right of the graph
		If xpos < Xpl_Old Then xpos = Xpl_Old '  don't overwrite x-rulers

		Graph_Grf(gd, dest).DrawString(Sfx, gFontBold(gd), System.Drawing.Brushes.Black, xpos, ggb(gd) + 2 * gYunit(gd))

		' draw all measure values in class = 0
		'  --------------------------------------
		If K_FILE.Kproc(K_GBL.fs).SCol Then
			SColBr = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(K_FILE.Kproc(K_GBL.fs).SCol))
			popsX = 0.4! * gXunit(gd)
			popsP = 0.4! * gYunit(gd)
			If XParCnt > 0 Then
				cPcsX = 1
				Do While cPcsX <= XParCnt
					xpos = XConvert(K_GBL.xreala(cPcsX))
					ypos = YConvert(K_GBL.yreala(cPcsX))
					Graph_Grf(gd, dest).FillRectangle(SColBr, (xpos - popsX), (ypos - popsP), 2 * popsX, 2 * popsP)
					cPcsX = cPcsX + 1
				Loop
			End If
			SColBr.Dispose()
		End If

		' make x-mean values for each x-parameter
		If XParCnt > 1 Then
			XParXfPos = K_GBL.xreala(1)
			yval = K_GBL.yreala(1)
			XPar_Next_i = 1
			XParValue = 1
			For cPcsX = 2 To XParCnt
				If XParXfPos = K_GBL.xreala(cPcsX) Then '  keep the mean value of different concentrations
					yval += K_GBL.yreala(cPcsX)
					XParValue += 1
				Else
					K_GBL.xreala(XPar_Next_i) = XParXfPos
					K_GBL.yreala(XPar_Next_i) = yval / XParValue
					XParXfPos = K_GBL.xreala(cPcsX)
					yval = K_GBL.yreala(cPcsX)
					XPar_Next_i += 1
					XParValue = 1
				End If
			Next
			' Writes the last run, which the loop leaves unwritten because no differing x follows
			' it.
			K_GBL.xreala(XPar_Next_i) = XParXfPos ' end of arraysorting
			K_GBL.yreala(XPar_Next_i) = yval / XParValue ' end of arraysorting
			XParCnt = XPar_Next_i
		End If

		' main measure values
		'  ---------------------
		If K_FILE.Kproc(K_GBL.fs).MCol Then
			MColP = New System.Drawing.Pen(System.Drawing.Color.FromArgb(K_FILE.Kproc(K_GBL.fs).MCol))
			MColP.Width = 2! '  make them bold
			popsX = 0.8! * gXunit(gd)
			popsP = 0.8! * gYunit(gd)
			If XParCnt > 0 Then
				cPcsX = 1
				Do While cPcsX <= XParCnt
					xpos = XConvert(K_GBL.xreala(cPcsX))
					ypos = YConvert(K_GBL.yreala(cPcsX))
					Graph_Grf(gd, dest).DrawLine(MColP, xpos - popsX, ypos, xpos + popsX, ypos) 'draw a horizontal line
					Graph_Grf(gd, dest).DrawLine(MColP, xpos, ypos - popsP, xpos, ypos + popsP) 'draw a vertical line
					cPcsX = cPcsX + 1
				Loop
			End If
			MColP.Dispose()
		End If

		'  join the measuring points
		If K_FILE.Kproc(K_GBL.fs).Interpolation < 2 Then 'rasterline oder directline
			If K_FILE.Kproc(K_GBL.fs).MCol Then
				ipen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(K_FILE.Kproc(K_GBL.fs).MCol))
				ipen.Width = 1.2! '  make thin bold lines
				If XParCnt > 1 Then '  but not one array value only
					cPcsX = 1

					Do While cPcsX <= (XParCnt - 1)
						Xpl_Old = XConvert(K_GBL.xreala(cPcsX))
						Xpl_New = XConvert(K_GBL.xreala(cPcsX + 1))
						Yi = YConvert(K_GBL.yreala(cPcsX))
						ypos = YConvert(K_GBL.yreala(cPcsX + 1))
						Graph_Grf(gd, dest).DrawLine(ipen, Xpl_Old, Yi, Xpl_New, ypos)
						cPcsX = cPcsX + 1
					Loop
				End If
				ipen.Dispose()
			End If
		End If

		'draw the double symbol for comparison reasons
		If K_FILE.Kproc(K_GBL.fs).XCol Then
			If (K_FILE.Kproc(K_GBL.fs).Ptype = 100 Or K_FILE.Kproc(K_GBL.fs).Ptype = 200 Or K_FILE.Kproc(K_GBL.fs).Ptype = 300) And XParCnt > 0 And XFptr = 12 Then
				XColP = New System.Drawing.Pen(System.Drawing.Color.FromArgb(K_FILE.Kproc(K_GBL.fs).XCol))
				XColP.Width = 2!
				popsX = 0.8! * gXunit(gd)
				popsP = 0.8! * gYunit(gd)
				Select Case YFptr
					Case 22 '  Pm
						Yreal(gd) = K_FILE.Kproc(K_GBL.fs).Pmax
						Xreal = PexX
					Case 23 '  dP/dt
						Yreal(gd) = K_FILE.Kproc(K_GBL.fs).dPdt
						Xreal = dPdtX
					Case 27 '  t1
						Yreal(gd) = K_FILE.Kproc(K_GBL.fs).t1min
						Xreal = t1X
					Case 24, 26 '  Pd, tv
						Yreal(gd) = -1
					Case Else
				End Select
				If Yreal(gd) > 0 Then
					Xi = XConvert(Xreal)
					ypos = YConvert(Yreal(gd))
					Graph_Grf(gd, dest).DrawLine(XColP, Xi - popsX, ypos, Xi + popsX, ypos)
					Graph_Grf(gd, dest).DrawLine(XColP, Xi, ypos - popsP, Xi, ypos + popsP)
					Graph_Grf(gd, dest).DrawLine(XColP, Xi - popsX, ypos - popsP, Xi + popsX, ypos + popsP)
					Graph_Grf(gd, dest).DrawLine(XColP, Xi + popsX, ypos - popsP, Xi - popsX, ypos + popsP)
				End If
				XColP.Dispose()
			End If
		End If

	End Sub

	' *****************************************************************
	' * Diese Funktionen scalieren die Variablen auf gueltige Werte ***
	' *****************************************************************
	Public Function Get_XY_Type(ByVal CboIndex As Integer) As Short
		Select Case CboIndex
			Case 0 'test no
				Get_XY_Type = 0
			Case 1
				Get_XY_Type = 1 '  Nr
			Case 2
				Get_XY_Type = 11 '  O2 a priori Parameter
			Case 3
				Get_XY_Type = 12 '  conc
			Case 4
				Get_XY_Type = 21 '  Pex
			Case 5
				Get_XY_Type = 22 '  Pmax
			Case 6
				Get_XY_Type = 23 '  dP/dt
			Case 7
				Get_XY_Type = 24 '  Pd
			Case 8
				Get_XY_Type = 25 '  td
			Case 9
				Get_XY_Type = 26 '  tv
			Case 10
				Get_XY_Type = 27 '  t1
			Case 11
				Get_XY_Type = 28 '  t2
			Case 12  'Ie[J]
				Get_XY_Type = 8 '  IE
			Case Else
				Get_XY_Type = -1
		End Select
	End Function

	''' <summary>
	''' Axis caption for a type code: XPar uses the trimmed parameter name, and concentration with
	''' ConcType 1 becomes volume percent; unknown codes give "----".
	''' </summary>
	Public Function Get_XY_Label(ByVal Atype As Short, ByVal XParName As String, ByVal ConcType As Short) As String

		Get_XY_Label = "----"

		Select Case Atype
			Case 1
				Get_XY_Label = "Test"
			Case 11
				Get_XY_Label = "O2%"
			Case 12
				Get_XY_Label = "g/m3"
			Case 23
				Get_XY_Label = "dP/dt"
			Case 21
				Get_XY_Label = "Pex"
			Case 22
				Get_XY_Label = "Pm"
			Case 24
				Get_XY_Label = "Pd"
			Case 25
				Get_XY_Label = "td"
			Case 27
				Get_XY_Label = "t1"
			Case 28
				Get_XY_Label = "t2"
			Case 26
				Get_XY_Label = "tv"
			Case 8
				Get_XY_Label = "IE[J]"
			Case Else
		End Select

		If Atype = 11 Then Get_XY_Label = XParName.Trim
		If Atype = 12 And ConcType = 1 Then Get_XY_Label = "% V/V"

	End Function

	''' <summary>
	''' Shorter names used for combo box entries rather than axis captions.
	''' </summary>
	Public Function Get_XY_cboLabel(ByVal Atype As Short) As String

		Get_XY_cboLabel = "----"

		Select Case Atype
			Case 1
				Get_XY_cboLabel = "Test No"
			Case 11
				Get_XY_cboLabel = "XPar"
			Case 12
				Get_XY_cboLabel = "Conc."
			Case 23
				Get_XY_cboLabel = "dP/dt"
			Case 21
				Get_XY_cboLabel = "Pex"
			Case 22
				Get_XY_cboLabel = "Pm"
			Case 24
				Get_XY_cboLabel = "Pd"
			Case 25
				Get_XY_cboLabel = "td"
			Case 27
				Get_XY_cboLabel = "t1"
			Case 28
				Get_XY_cboLabel = "t2"
			Case 26
				Get_XY_cboLabel = "tv"
			Case 8
				Get_XY_cboLabel = "IE"
		End Select

	End Function

	''' <summary>
	''' Label format per type: 1 prints integers, 10 prints one decimal ("##0.0"), 100 prints
	''' "#0.0"; 0 marks a type that is not drawn.
	''' </summary>
	Public Function Get_XY_Format(ByVal Atype As Short, ByVal XParMax As Single, ByVal ConcType As Short) As Integer

		Get_XY_Format = 0
		Select Case Atype
			Case 1
				Get_XY_Format = 1
			Case 11
				Get_XY_Format = 10
			Case 12
				Get_XY_Format = 1
			Case 23
				Get_XY_Format = 1
			Case 21
				Get_XY_Format = 100
			Case 22
				Get_XY_Format = 100
			Case 24
				Get_XY_Format = 100
			Case 25
				Get_XY_Format = 1
			Case 27
				Get_XY_Format = 1
			Case 28
				Get_XY_Format = 1
			Case 26
				Get_XY_Format = 1
			Case 8
				Get_XY_Format = 1
			Case Else
		End Select


		' XPar follows its stored maximum: 0 disables the axis, above 100 switches to integers.
		If Atype = 11 Then
			If XParMax = 0 Then
				Get_XY_Format = 0
			End If
			If XParMax > 100 Then
				Get_XY_Format = 1
			End If
		End If
		If Atype = 12 And ConcType = 1 Then
			Get_XY_Format = 10
		End If

	End Function

	''' <summary>
	''' Rounds a maximum up to the next step of the series 0.1, 0.25, 0.5, 1.25, 2.5, 5, 12.5, 25,
	''' 50 and onwards by powers of ten, e.g. 37 gives 50 and 5.2 gives 12.5. Anything above 25000
	''' gives 50000 and anything up to 0.1 gives 0.1.
	''' </summary>
	Private Function Get_Scale(ByVal Wmax As Single) As Single

		Dim test As Single

		test = Wmax
		' raise Wmax

		If test > 25000 Then
			Get_Scale = 50000
		ElseIf test > 12500 Then
			Get_Scale = 25000
		ElseIf test > 5000 Then
			Get_Scale = 12500
		ElseIf test > 2500 Then
			Get_Scale = 5000
		ElseIf test > 1250 Then
			Get_Scale = 2500
		ElseIf test > 500 Then
			Get_Scale = 1250
		ElseIf test > 250 Then
			Get_Scale = 500
		ElseIf test > 125 Then
			Get_Scale = 250
		ElseIf test > 50 Then
			Get_Scale = 125
		ElseIf test > 25 Then
			Get_Scale = 50
		ElseIf test > 12.5! Then
			Get_Scale = 25
		ElseIf test > 5 Then
			Get_Scale = 12.5!
		ElseIf test > 2.5! Then
			Get_Scale = 5
		ElseIf test > 1.25! Then
			Get_Scale = 2.5!
		ElseIf test > 0.5 Then
			Get_Scale = 1.25!
		ElseIf test > 0.25! Then
			Get_Scale = 0.5
		ElseIf test > 0.1! Then
			Get_Scale = 0.25!
		Else
			Get_Scale = 0.1!
		End If

	End Function

	''' <summary>
	''' Copies one quantity of every valid, calculated test of process K_GBL.fs from Ktests slots 1
	''' to 100 into xreala or yreala from index 1, and returns how many were stored (at most 100).
	''' </summary>
	Private Function Get_Values(ByVal Atype As Integer, ByVal isX As Boolean) As Integer

		'  Transfer measured values of certain type to values array
		Dim tvarpointer As Integer
		Dim Get_Val As Single

		On Error Resume Next

		Get_Values = 0
		' No tests or a non-positive type leave the count at 0, so Draw_Graph falls back to
		' default ranges.
		If K_FILE.Kproc(K_GBL.fs).TestCnt > 0 Then
			If Atype > 0 Then
				tvarpointer = 1
				Do While tvarpointer <= 100
					If K_FILE.Ktests(tvarpointer).Proc_No = K_GBL.fs Then
						If K_FILE.Ktests(tvarpointer).valid Then
							If K_FILE.Ktests(tvarpointer).Calculation Then
								Select Case Atype
									Case 1 '  test number
										' Numbers the stored tests consecutively 1, 2, 3 instead
										' of using their slot positions.
										Get_Val = Get_Values + 1 '  Count the valid and calculated measurings
									Case 8 '  ln(IE)
										Get_Val = K_FILE.Ktests(tvarpointer).IE ' log of Ie
										' Values at or below 0 are raised to 0.1 before the
										' logarithm, giving ln 0.1 = -2.303 rather than an
										' undefined log.
										If Get_Val <= 0! Then Get_Val = 0.1! '  Werte <= 0 liegen unter Anzeigegrenze
										Get_Val = Math.Log(Get_Val) 'In[J] = ln[J]
									Case 11 '  XPar
										Get_Val = K_FILE.Ktests(tvarpointer).XPar
									Case 12 '  Conc
										Get_Val = K_FILE.Ktests(tvarpointer).Conc
									Case 21 '  Pex
										Get_Val = K_FILE.Ktests(tvarpointer).Pex
									Case 22 '  Pm
										Get_Val = K_FILE.Ktests(tvarpointer).Pm
									Case 23 '  dP/dt
										Get_Val = K_FILE.Ktests(tvarpointer).dPdt
									Case 24 '  Pd
										Get_Val = K_FILE.Ktests(tvarpointer).Pd
									Case 25 '  td
										Get_Val = K_FILE.Ktests(tvarpointer).td
									Case 26 '  tv
										Get_Val = K_FILE.Ktests(tvarpointer).tvEff
									Case 27 '  t1
										Get_Val = K_FILE.Ktests(tvarpointer).t1
									Case 28 '  t2
										Get_Val = K_FILE.Ktests(tvarpointer).t2
									Case Else
								End Select

								' The count only increases for stored values, so skipped tests
								' leave no gaps in the arrays.
								If Get_Values < 100 Then
									Get_Values = Get_Values + 1
									If isX Then
										K_GBL.xreala(Get_Values) = Get_Val
									Else
										K_GBL.yreala(Get_Values) = Get_Val
									End If
								End If
							End If
						End If
					End If

					tvarpointer = tvarpointer + 1
				Loop
			End If
		End If

	End Function

	''' <summary>
	''' Bubble sort of the first ptr entries by xreala, swapping yreala along so pairs stay
	''' together; passes repeat until one makes no swap.
	''' </summary>
	Private Sub Sort_Values(ByVal ptr As Integer)

		Dim i As Integer
		Dim yp As Boolean
		Dim Xf As Single

		On Error Resume Next


		If ptr > 1 Then
Redo:
			yp = True
			For i = 1 To ptr - 1
				If K_GBL.xreala(i) > K_GBL.xreala(i + 1) Then
					Xf = K_GBL.xreala(i)
					K_GBL.xreala(i) = K_GBL.xreala(i + 1)
					K_GBL.xreala(i + 1) = Xf
					Xf = K_GBL.yreala(i)
					K_GBL.yreala(i) = K_GBL.yreala(i + 1)
					K_GBL.yreala(i + 1) = Xf
					yp = False
				End If
			Next
			' sorting in 1. dimension finished

			If yp = False Then GoTo Redo
		End If

	End Sub

	''' <summary>
	''' Maps a data x to a pixel column. Example: xreal 25 with gXmin 0, gfx 8.4 and ggl 0 gives
	''' 210.
	''' </summary>
	Private Function XConvert(ByVal xreal As Single) As Single

		XConvert = ggl(gd) + gfx(gd) * (xreal - gXmin(gd))

	End Function

	''' <summary>
	''' Maps a data y to a pixel row, measured up from the plot bottom because pixel rows grow
	''' downward. Example: ggb 356, gfy 7.12 and yreal 25 give 178.
	''' </summary>
	Private Function YConvert(ByVal yreal As Single) As Single

		YConvert = ggb(gd) - gfy(gd) * (yreal - gYmin(gd))

	End Function
End Module
