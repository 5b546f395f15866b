' Builds the OpenGL display lists that draw each pile as stacked cylinders in two Z modes,
' elevation and depth, then chooses which lists to show. MakeCylinders calls MakeCylinder once per
' pile for each Z mode, compiling every list and filling the matching 位置 array with the planned
' and actual XY and the top and bottom Z. MakeLists reads the ribbon's view mode, Z mode and
' checkboxes, plus each sheet row's display cells, and gathers the chosen list IDs into
' m_DisplayListIndexArray. It then calls Set_XY座標 to recompute the XY bounds of the shown piles
' and updates the camera. MakeLists only reads list IDs that are already stored, so MakeCylinders
' must run first.
Imports System.ComponentModel
Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL
Imports OpenTK.Platform
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors
Imports GrapeCity.Win.ElTabelleSheet.Events
Imports C1.Win.Ribbon

Partial Public Class frm_main
	Inherits C1.Win.Ribbon.C1RibbonForm




	''' <summary>
	''' Compiles every display list for one pile in one Z mode and records its extents in 位置(Row).
	''' 深度表示 puts the pile top at Z 0; otherwise Z is the elevation minus m_Max_Z.
	''' </summary>
	Private Sub MakeCylinder(ByVal Row As Integer, ByVal FormLoading As Boolean, ByVal 位置 As dat_位置(), ByVal DisplayLists As dat_DisplayLists, ByVal 深度表示 As Boolean)
		Dim Pile As YFIND_Model.Pile = m_YF_Model.杭(Row)
		' Row indexes this array and m_MaxDepths in parallel with the pile list.
		Dim PileData(,) As String = m_PileDatas(Row)

		' X and Y are swapped: the model's Y becomes the drawing X and the model's X becomes the
		' drawing Y. The same swap applies to the actual position and in Set_XY座標.
		Dim 誘導目標X As Decimal = Pile.誘導目標Y
		Dim 誘導目標Y As Decimal = Pile.誘導目標X
		' In elevation mode every Z is shifted down by m_Max_Z. In depth mode both tops sit at Z
		' 0.
		Dim 誘導目標Z As Decimal = If(深度表示, 0D, (Get誘導目標Z(Pile) - m_Max_Z))
		Dim 誘導実績X As Decimal = Get誘導実績Y(Pile)
		Dim 誘導実績Y As Decimal = Get誘導実績X(Pile)
		Dim 誘導実績Z As Decimal = If(深度表示, 0D, (Get誘導実績Z(Pile) - m_Max_Z))
		' The diameter in millimetres becomes a radius in metres, so 600 gives 0.3.
		Dim 杭径 As Decimal = CDbl(Pile.杭径) * 0.001 / 2.0
		Dim 空堀長 As Decimal = Pile.空堀長
		Dim 改良長 As Decimal = Pile.改良長
		Dim 実績_杭径 As Decimal = Get実績_杭径(Pile) * 0.001 / 2.0
		Dim 実績_空掘長 As Decimal = Get実績_空堀長(Pile)
		Dim MaxDepth As Decimal = m_MaxDepths(Row)
		Dim 合否判定 As YFIND_Model.Pile.合否判定 = Get合否判定(Pile)

		Dim EmpColor As Color = Color.FromArgb(m_YF_Model.設定.EmpColor)
		Dim PlanColor As Color = Color.FromArgb(m_YF_Model.設定.PlanColor)
		Dim Col As Integer

		' Creates an empty list. The one-element array only fixes the generic type, and Take(0)
		' drops that element.
		Dim bands As List(Of DepthBand(Of Decimal, Decimal, Color, Decimal)) = New List(Of DepthBand(Of Decimal, Decimal, Color, Decimal))({
			New DepthBand(Of Decimal, Decimal, Color, Decimal)(Decimal.MinValue, Decimal.MinValue, Color.White, Decimal.MinValue)
		}.Take(0))

		位置(Row).目標X = CDbl(誘導目標X)
		位置(Row).目標Y = CDbl(誘導目標Y)
		位置(Row).Top_目標_空掘 = CDbl(誘導目標Z)
		位置(Row).Top_目標 = CDbl(誘導目標Z - 空堀長)
		位置(Row).実績X = CDbl(誘導実績X)
		位置(Row).実績Y = CDbl(誘導実績Y)
		位置(Row).Top_実績_空掘 = CDbl(誘導実績Z)
		位置(Row).Top_実績 = CDbl(誘導実績Z - 実績_空掘長)
		位置(Row).Bottom_実績 = CDbl(誘導実績Z - 実績_空掘長)
		位置(Row).Bottom_実績_計画深度部 = CDbl(誘導実績Z - 実績_空掘長)
		位置(Row).Bottom_計画 = CDbl(誘導目標Z - 空堀長 - 改良長)

		''空掘部
		'最上部
		DisplayLists.実績_空掘_上面_面_合否有(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.実績_空掘_上面_面_合否有(Row), ListMode.Compile)
		If 実績_空掘長 > 0 Then
			CylinderTopOrBottomSurface(誘導実績X, 誘導実績Y, 誘導実績Z, 実績_杭径, EmpColor, 合否判定, False)
		End If
		GL.EndList()

		DisplayLists.実績_空掘_上面_面_合否無(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.実績_空掘_上面_面_合否無(Row), ListMode.Compile)
		If 実績_空掘長 > 0 Then
			CylinderTopOrBottomSurface(誘導実績X, 誘導実績Y, 誘導実績Z, 実績_杭径, EmpColor, Nothing, False)
		End If
		GL.EndList()

		'側面、最下面
		DisplayLists.実績_空掘_側面下面_面(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.実績_空掘_側面下面_面(Row), ListMode.Compile)
		CylinderSideSurface(誘導実績X, 誘導実績Y, 誘導実績Z, 誘導実績Z - 実績_空掘長, 実績_杭径, EmpColor)
		If 実績_空掘長 > 0 Then
			CylinderTopOrBottomSurface(誘導実績X, 誘導実績Y, 誘導実績Z, 実績_杭径, EmpColor, Nothing, True)
		End If
		GL.EndList()
		' The dug-out band is always bands(0), with rate 1. The actual-side lists skip it with
		' Skip(1), so bands.Count > 1 means at least one coloured band exists, and bands.Count > 0
		' always holds.
		bands.Add(New DepthBand(Of Decimal, Decimal, Color, Decimal)(誘導実績Z, 誘導実績Z - 実績_空掘長, EmpColor, 1))

		Dim ColorPos As Integer = m_YF_Model.設定.表示項目切替_色
		Dim StripePos As Integer = m_YF_Model.設定.表示項目切替_縞
		Dim ColorSettings As YFIND_Model.YFINDSettings.Data() = m_YF_Model.設定.DataJaggedArray(ColorPos)
		Dim StripeSettings As YFIND_Model.YFINDSettings.Data() = m_YF_Model.設定.DataJaggedArray(StripePos)
		' Each column is a 0.1 m step. Assigning 列 = 帯_終 at the end makes Next resume at the
		' first column after the merged run.
		For 列 = 0 To PileData.GetLength(1) - 1
			Dim 帯_起 As Integer = 列
			Dim 帯_終 As Integer
			Col = 列
			Do
				' Neighbouring columns merge while their colours match and either stripes
				' are hidden or both stripe rates are equal and exactly 0 or 1. Columns with a
				' partial rate always stay on their own.
				If Col + 1 <= PileData.GetLength(1) - 1 Then
					' Runs are compared by painted colour, not by raw value, so different values
					' in the same colour class still merge.
					If PaintColor(Val(PileData(ColorPos, Col)), ColorSettings) = PaintColor(Val(PileData(ColorPos, Col + 1)), ColorSettings) Then
						If m_YF_Model.設定.chk_縞非表示 OrElse (ReachedRate(Val(PileData(StripePos, Col)), StripeSettings) = ReachedRate(Val(PileData(StripePos, Col + 1)), StripeSettings) AndAlso {0D, 1D}.Contains(ReachedRate(Val(PileData(StripePos, Col)), StripeSettings))) Then
							Col += 1
							Continue Do
						End If
					End If
				End If
				Exit Do
			Loop
			帯_終 = Col

			' The band top is clamped to the dug-out length and the bottom to MaxDepth. For
			' example, columns 3 to 7 with 空掘長 0.5 and MaxDepth 2.0 give depths 0.5 to 0.8, which
			' become Z 誘導実績Z-0.5 to 誘導実績Z-0.8.
			Dim 帯深度1 As Decimal = Math.Max(帯_起 / 10.0, 実績_空掘長)
			Dim 帯深度2 As Decimal = Math.Min((帯_終 + 1) / 10.0, MaxDepth)
			' Colour and stripe rate come from the run's first column. Within a merged run these
			' match the other columns.
			Dim 帯色 As Color = PaintColor(Val(PileData(ColorPos, 列)), ColorSettings)
			' With stripes hidden, the rate is 1, so the whole band takes the colour.
			Dim 帯縞度 As Decimal = If(m_YF_Model.設定.chk_縞非表示, 1D, ReachedRate(Val(PileData(StripePos, 列)), StripeSettings))
			' A band lying wholly inside the dug-out part, or below MaxDepth, ends up with no
			' height and is not added.
			If Math.Max(実績_空掘長, 帯深度1) < 帯深度2 Then bands.Add(New DepthBand(Of Decimal, Decimal, Color, Decimal)(誘導実績Z - 帯深度1, 誘導実績Z - 帯深度2, 帯色, 帯縞度))
			列 = 帯_終
		Next

		'実績側
		DisplayLists.実績_上面_合否有(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.実績_上面_合否有(Row), ListMode.Compile)
		If bands.Count > 1 Then
			' The top cap uses the first coloured band's Z and colour. This variant also passes
			' the pass/fail result.
			Dim band As DepthBand(Of Decimal, Decimal, Color, Decimal) = bands.Skip(1).First()
			CylinderTopOrBottomSurface(誘導実績X, 誘導実績Y, band.深度1, 実績_杭径, band.項目1, 合否判定, False)
		End If
		GL.EndList()

		DisplayLists.実績_上面_合否無(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.実績_上面_合否無(Row), ListMode.Compile)
		If bands.Count > 1 Then
			Dim band As DepthBand(Of Decimal, Decimal, Color, Decimal) = bands.Skip(1).First()
			CylinderTopOrBottomSurface(誘導実績X, 誘導実績Y, band.深度1, 実績_杭径, band.項目1, Nothing, False)
		End If
		GL.EndList()

		DisplayLists.実績_側面下面(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.実績_側面下面(Row), ListMode.Compile)
		For Each band In bands.Skip(1)
			' Each band is split by its rate: the upper fraction takes the band colour and the
			' rest is silver. For example, Z -0.5 to -0.8 at rate 0.5 is coloured down to -0.65
			' and silver below that. At rate 1 the silver part has zero height.
			CylinderSideSurface(誘導実績X, 誘導実績Y, band.深度1, band.深度1 - (band.深度1 - band.深度2) * band.項目2, 実績_杭径, band.項目1)
			CylinderSideSurface(誘導実績X, 誘導実績Y, band.深度1 - (band.深度1 - band.深度2) * band.項目2, band.深度2, 実績_杭径, Color.Silver)
		Next
		If bands.Count > 1 Then
			Dim lastBand As DepthBand(Of Decimal, Decimal, Color, Decimal) = bands.Last()
			' The bottom cap closes the last coloured band. Both bottom fields, first set to the
			' dug-out bottom, move down to that band's lower Z.
			CylinderTopOrBottomSurface(誘導実績X, 誘導実績Y, lastBand.深度2, 実績_杭径, lastBand.項目1, Nothing, True)
			位置(Row).Bottom_実績 = CDbl(lastBand.深度2)
			位置(Row).Bottom_実績_計画深度部 = CDbl(lastBand.深度2)
		End If
		GL.EndList()

		'実績 から計画の深さの分まで
		If bands.Count > 0 AndAlso bands.Last().深度2 > 誘導目標Z - 空堀長 - 改良長 Then 位置(Row).Bottom_実績_計画深度部 = CDbl(誘導目標Z - 空堀長 - 改良長)
		DisplayLists.実績_計画深度部_面(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.実績_計画深度部_面(Row), ListMode.Compile)
		If bands.Count > 0 Then
			Dim lastBand As DepthBand(Of Decimal, Decimal, Color, Decimal) = bands.Last()
			If lastBand.深度2 > 誘導目標Z - 空堀長 - 改良長 Then
				' The part from the actual bottom to the plan bottom is drawn at the planned
				' radius in PlanColor. The cap at the actual bottom is added only when the actual
				' radius is smaller, since only then does a ring show outside the actual bottom
				' face.
				If 実績_杭径 < 杭径 Then CylinderTopOrBottomSurface(誘導実績X, 誘導実績Y, lastBand.深度2, 杭径, PlanColor, Nothing, False)
				CylinderSideSurface(誘導実績X, 誘導実績Y, lastBand.深度2, 誘導目標Z - 空堀長 - 改良長, 杭径, PlanColor)
				CylinderTopOrBottomSurface(誘導実績X, 誘導実績Y, 誘導目標Z - 空堀長 - 改良長, 杭径, PlanColor, Nothing, True)
			End If
		End If
		GL.EndList()

		'杭頭
		DisplayLists.計画_空掘_上面_面(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.計画_空掘_上面_面(Row), ListMode.Compile)
		If 空堀長 > 0 Then
			CylinderTopOrBottomSurface(誘導目標X, 誘導目標Y, 誘導目標Z, 杭径, EmpColor, Nothing, False)
		End If
		GL.EndList()

		'空堀部側面
		DisplayLists.計画_空掘_側面下面_面(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.計画_空掘_側面下面_面(Row), ListMode.Compile)
		CylinderSideSurface(誘導目標X, 誘導目標Y, 誘導目標Z, 誘導目標Z - 空堀長, 杭径, EmpColor)
		If 空堀長 > 0 Then
			CylinderTopOrBottomSurface(誘導目標X, 誘導目標Y, 誘導目標Z, 杭径, EmpColor, Nothing, True)
		End If
		GL.EndList()

		'最上部
		DisplayLists.計画_上面_面(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.計画_上面_面(Row), ListMode.Compile)
		' The planned top disc is emitted twice at the same Z, once with the bottom flag off and
		' once with it on.
		CylinderTopOrBottomSurface(誘導目標X, 誘導目標Y, 誘導目標Z - 空堀長, 杭径, PlanColor, Nothing, False)
		CylinderTopOrBottomSurface(誘導目標X, 誘導目標Y, 誘導目標Z - 空堀長, 杭径, PlanColor, Nothing, True)
		GL.EndList()

		'最下面
		DisplayLists.計画_側面下面_面(Row) = GL.GenLists(1)
		GL.NewList(DisplayLists.計画_側面下面_面(Row), ListMode.Compile)
		CylinderSideSurface(誘導目標X, 誘導目標Y, 誘導目標Z - 空堀長, 誘導目標Z - 空堀長 - 改良長, 杭径, PlanColor)
		CylinderTopOrBottomSurface(誘導目標X, 誘導目標Y, 誘導目標Z - 空堀長 - 改良長, 杭径, PlanColor, Nothing, True)
		GL.EndList()

		' The wireframe versions of the plan and planned-depth lists are compiled only when
		' FormLoading is true.
		If FormLoading Then
			'ワイヤフレームの表示がoff時 計画用
			'実績 から計画の深さの分まで
			DisplayLists.実績_計画深度部_線(Row) = GL.GenLists(1)
			GL.NewList(DisplayLists.実績_計画深度部_線(Row), ListMode.Compile)
			If bands.Count > 0 Then
				Dim lastBand As DepthBand(Of Decimal, Decimal, Color, Decimal) = bands.Last()
				If lastBand.深度2 > 誘導目標Z - 空堀長 - 改良長 Then
					If 実績_杭径 < 杭径 Then CylinderTopOrBottomLine(誘導実績X, 誘導実績Y, lastBand.深度2, 杭径)
					CylinderSideLine(誘導実績X, 誘導実績Y, lastBand.深度2, 誘導目標Z - 空堀長 - 改良長, 杭径)
					CylinderTopOrBottomLine(誘導実績X, 誘導実績Y, 誘導目標Z - 空堀長 - 改良長, 杭径)
				End If
			End If
			GL.EndList()

			'杭頭
			DisplayLists.計画_空掘_上面_線(Row) = GL.GenLists(1)
			GL.NewList(DisplayLists.計画_空掘_上面_線(Row), ListMode.Compile)
			If 空堀長 > 0 Then
				CylinderTopOrBottomLine(誘導目標X, 誘導目標Y, 誘導目標Z, 杭径)
			End If
			GL.EndList()

			'空堀部側面
			DisplayLists.計画_空掘_側面下面_線(Row) = GL.GenLists(1)
			GL.NewList(DisplayLists.計画_空掘_側面下面_線(Row), ListMode.Compile)
			CylinderSideLine(誘導目標X, 誘導目標Y, 誘導目標Z, 誘導目標Z - 空堀長, 杭径)
			If 空堀長 > 0 Then
				' The wireframe dug-out list closes at the dug-out bottom, while the surface
				' version caps the top.
				CylinderTopOrBottomLine(誘導目標X, 誘導目標Y, 誘導目標Z - 空堀長, 杭径)
			End If
			GL.EndList()

			'最上部
			DisplayLists.計画_上面_線(Row) = GL.GenLists(1)
			GL.NewList(DisplayLists.計画_上面_線(Row), ListMode.Compile)
			CylinderTopOrBottomLine(誘導目標X, 誘導目標Y, 誘導目標Z - 空堀長, 杭径)
			GL.EndList()

			'最下面
			DisplayLists.計画_側面下面_線(Row) = GL.GenLists(1)
			GL.NewList(DisplayLists.計画_側面下面_線(Row), ListMode.Compile)
			CylinderSideLine(誘導目標X, 誘導目標Y, 誘導目標Z - 空堀長, 誘導目標Z - 空堀長 - 改良長, 杭径)
			CylinderTopOrBottomLine(誘導目標X, 誘導目標Y, 誘導目標Z - 空堀長 - 改良長, 杭径)
			GL.EndList()
		End If
	End Sub

	''' <summary>円柱の一覧作成</summary>
	Public Sub MakeCylinders(ByVal formLoading As Boolean)
		' Both list sets are sized to the pile count. The first argument is -1 on load and 0 on
		' later rebuilds.
		m_DisplayLists_深度.Initialize(If(formLoading, -1, 0), m_YF_Model.杭.Count())
		m_DisplayLists_標高.Initialize(If(formLoading, -1, 0), m_YF_Model.杭.Count())

		If formLoading AndAlso m_YF_Model.杭.Count > 0 Then
			' 位置 arrays are allocated only on load; later calls write into the entries created
			' then.
			ReDim m_位置_深度(m_YF_Model.杭.Count - 1)
			ReDim m_位置_標高(m_YF_Model.杭.Count - 1)
			For i As Integer = 0 To m_YF_Model.杭.Count - 1
				m_位置_深度(i) = New dat_位置
				m_位置_標高(i) = New dat_位置
			Next
		End If

		For Row As Integer = 0 To m_YF_Model.杭.Count - 1
			' Each pile is built in elevation mode and then in depth mode, so both Z modes stay
			' ready for MakeLists to switch between.
			Me.MakeCylinder(Row, formLoading, m_位置_標高, m_DisplayLists_標高, False)
			Me.MakeCylinder(Row, formLoading, m_位置_深度, m_DisplayLists_深度, True)

			If formLoading Then
				' Progress goes to the splash screen on load and to the loading form otherwise.
				f_Splash.ProgressUpdate(Row + 1, m_YF_Model.杭.Count, 3, 1)
			Else
				f_Loading.ProgressUpdate(Row + 1, m_YF_Model.杭.Count, 3, 1)
			End If
		Next
	End Sub


	''' <summary>XY座標更新</summary>
	Private Sub Set_XY座標(Optional ByVal 更新 As Boolean = False)
		Dim piles As List(Of YFIND_Model.Pile) = m_YF_Model.杭
		If 更新 Then
			' These two modes are the only ones that can pass the filter below. In either
			' plan-only mode every pile is filtered out, and the bounds take their empty-set
			' values.
			Dim is計画と実績 As Boolean = Me.RibbonComboBox表示対象.SelectedItem Is Me.RibbonButton表示対象_計画実績
			Dim is実績のみ As Boolean = Me.RibbonComboBox表示対象.SelectedItem Is Me.RibbonButton表示対象_実績のみ

			Dim Rows As List(Of Integer) = Enumerable.Range(0, piles.Count).ToList()
			Dim 対象_実績表示 As List(Of Boolean) = Rows.Select(Function(Row) CBool(sht_杭一覧.Item(sht_杭一覧_Col.表示, Row).Value = 1)).ToList()
			Dim 対象_チェック As List(Of Boolean) = Rows.Select(Function(Row) TypeOf sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, Row).Editor Is CheckBoxEditor).ToList()
			' A row with a checkbox in the actual-data column is shown when that box is ticked; a
			' row without one follows its display cell. The actual-only mode further requires the
			' display cell to be 1.
			Dim 対象_表示 As List(Of Boolean) = Rows.Select(Function(Row) CBool(If(対象_チェック(Row), sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, Row).Value = 1, 対象_実績表示(Row)) AndAlso (is計画と実績 OrElse is実績のみ AndAlso 対象_実績表示(Row)))).ToList()
			' Where with an index keeps the piles whose row flag is true, matching piles to sheet
			' rows by position.
			piles = piles.Where(Function(pile, row) 対象_表示(row)).ToList()
		End If

		' The bounds cover both the target and the actual position of each pile, using the same
		' swapped axes as the drawing.
		Dim 誘導目標_実績_X = piles.SelectMany(Function(pile) New Double() {pile.誘導目標Y, Get誘導実績Y(pile)})
		Dim 誘導目標_実績_Y = piles.SelectMany(Function(pile) New Double() {pile.誘導目標X, Get誘導実績X(pile)})
		' With no piles, Min is set to the largest value and Max to the smallest, leaving an
		' inverted range.
		m_Min_X = If(誘導目標_実績_X.Count > 0, 誘導目標_実績_X.Min(), CDbl(Decimal.MaxValue))
		m_Max_X = If(誘導目標_実績_X.Count > 0, 誘導目標_実績_X.Max(), CDbl(Decimal.MinValue))
		m_Min_Y = If(誘導目標_実績_Y.Count > 0, 誘導目標_実績_Y.Min(), CDbl(Decimal.MaxValue))
		m_Max_Y = If(誘導目標_実績_Y.Count > 0, 誘導目標_実績_Y.Max(), CDbl(Decimal.MinValue))
	End Sub

	''' <summary>MakeCylinders()処理で作成した一覧を取得</summary>
	Public Sub MakeLists()
		' The previous ID array is zeroed before the new one replaces it at the end.
		If m_DisplayListIndexArray IsNot Nothing AndAlso m_DisplayListIndexArray.Count > 0 Then Array.Clear(m_DisplayListIndexArray, 0, m_DisplayListIndexArray.Count)
		Dim DisplayListIndexes As List(Of Integer) = New List(Of Integer)
		Dim is計画のみ2D As Boolean = Me.RibbonComboBox表示対象.SelectedItem Is Me.RibbonButton表示対象_計画のみ2D
		Dim is計画のみ3D As Boolean = Me.RibbonComboBox表示対象.SelectedItem Is Me.RibbonButton表示対象_計画のみ3D
		Dim is計画と実績 As Boolean = Me.RibbonComboBox表示対象.SelectedItem Is Me.RibbonButton表示対象_計画実績
		Dim is実績のみ As Boolean = Me.RibbonComboBox表示対象.SelectedItem Is Me.RibbonButton表示対象_実績のみ
		Dim 空堀部表示 As Boolean = Me.RibbonCheckBox空堀部表示.Checked
		Dim 合否表示 As Boolean = Me.RibbonCheckBox合否表示.Checked
		Dim 計画深度部 As Boolean = Me.RibbonCheckBox計画深度部表示.Checked
		Dim ワイヤーフレーム As Boolean = Me.RibbonCheckBoxワイヤーフレーム.Checked

		' Elevation mode selects the elevation list set; any other Z setting selects the depth
		' set.
		Dim DisplayLists As dat_DisplayLists = If(Me.RibbonComboBoxZ軸の設定.SelectedItem Is Me.RibbonButton標高表示, m_DisplayLists_標高, m_DisplayLists_深度)

		' Pass/fail top caps are used only in modes that show actual data and when the pass/fail
		' box is ticked.
		Dim 実績_空掘_上面_面 As Integer() = If((is計画と実績 OrElse is実績のみ) AndAlso 合否表示, DisplayLists.実績_空掘_上面_面_合否有, DisplayLists.実績_空掘_上面_面_合否無)
		Dim 実績_空掘_側面下面_面 As Integer() = DisplayLists.実績_空掘_側面下面_面
		Dim 実績_上面 As Integer() = If((is計画と実績 OrElse is実績のみ) AndAlso 合否表示, DisplayLists.実績_上面_合否有, DisplayLists.実績_上面_合否無)
		Dim 実績_側面下面 As Integer() = DisplayLists.実績_側面下面
		' Wireframe switches the plan and planned-depth lists to their line versions. The
		' actual-side lists stay as surfaces.
		Dim 実績_計画深度部 As Integer() = If(ワイヤーフレーム, DisplayLists.実績_計画深度部_線, DisplayLists.実績_計画深度部_面)
		Dim 計画_空掘_上面 As Integer() = If(ワイヤーフレーム, DisplayLists.計画_空掘_上面_線, DisplayLists.計画_空掘_上面_面)
		Dim 計画_空掘_側面下面 As Integer() = If(ワイヤーフレーム, DisplayLists.計画_空掘_側面下面_線, DisplayLists.計画_空掘_側面下面_面)
		Dim 計画_上面 As Integer() = If(ワイヤーフレーム, DisplayLists.計画_上面_線, DisplayLists.計画_上面_面)
		Dim 計画_側面下面 As Integer() = If(ワイヤーフレーム, DisplayLists.計画_側面下面_線, DisplayLists.計画_側面下面_面)
		Dim 位置 As dat_位置() = If(Me.RibbonComboBoxZ軸の設定.SelectedItem Is Me.RibbonButton標高表示, m_位置_標高, m_位置_深度)

		For Row As Integer = 0 To m_YF_Model.杭.Count - 1
			' Rows whose display cell is not 1 contribute no lists in any mode.
			If sht_杭一覧.Item(sht_杭一覧_Col.表示, Row).Value <> 1 Then Continue For
			Dim RowのCheckBox As Boolean = TypeOf sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, Row).Editor Is CheckBoxEditor
			Dim RowのCheckBoxChecked As Boolean = RowのCheckBox AndAlso sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, Row).Value = 1
			If is計画のみ2D Then
				DisplayListIndexes.Add(計画_上面(Row))
			ElseIf is計画のみ3D Then
				DisplayListIndexes.Add(計画_上面(Row))
				DisplayListIndexes.Add(計画_側面下面(Row))
				If 空堀部表示 Then
					DisplayListIndexes.Add(計画_空掘_上面(Row))
					DisplayListIndexes.Add(計画_空掘_側面下面(Row))
				End If
			ElseIf is計画と実績 Then
				' A row shows actual data only when its checkbox is ticked; otherwise the planned
				' cylinder stands in for it.
				If RowのCheckBoxChecked Then
					DisplayListIndexes.Add(実績_上面(Row))
					DisplayListIndexes.Add(実績_側面下面(Row))
					If 空堀部表示 Then
						DisplayListIndexes.Add(実績_空掘_上面_面(Row))
						DisplayListIndexes.Add(実績_空掘_側面下面_面(Row))
					End If
					If 計画深度部 Then DisplayListIndexes.Add(実績_計画深度部(Row))
				Else
					DisplayListIndexes.Add(計画_上面(Row))
					DisplayListIndexes.Add(計画_側面下面(Row))
					If 空堀部表示 Then
						DisplayListIndexes.Add(計画_空掘_上面(Row))
						DisplayListIndexes.Add(計画_空掘_側面下面(Row))
					End If
				End If
			ElseIf is実績のみ Then
				' In the actual-only mode, having the checkbox editor is enough, whether ticked or
				' not. Rows without one draw nothing.
				If RowのCheckBox Then
					DisplayListIndexes.Add(実績_上面(Row))
					DisplayListIndexes.Add(実績_側面下面(Row))
					If 空堀部表示 Then
						DisplayListIndexes.Add(実績_空掘_上面_面(Row))
						DisplayListIndexes.Add(実績_空掘_側面下面_面(Row))
					End If
					If 計画深度部 Then DisplayListIndexes.Add(実績_計画深度部(Row))
				End If
			End If
		Next
		' The bounds are recomputed from the shown rows before the camera update reads them.
		Set_XY座標(True)
		m_Cmr.Update(Me)
		m_DisplayListIndexArray = DisplayListIndexes.ToArray()
	End Sub


#Region " Designer "

#End Region
End Class
