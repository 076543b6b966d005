' Renders the form's route diagrams as PNG files in Appfolder. These are an approach scheme for
' one runway, built from the per-runway point arrays and TOD, a map of the whole flight plan built
' from the waypoint arrays, and a compass picture of the runways. The two maps turn degree
' coordinates from Град_мин_сек_в_дес_дробь into offsets from a reference waypoint, with longitude
' offsets passed through Поправка_на_широту, then take bounds, pick a scale and map to pixels with
' latitude growing upward. Each picture method points the form-level field Гр at its own new
' Bitmap, draws, saves and then disposes it, so Гр is unusable after any call. The two Табличка
' helpers draw each point's label as a box centred above the point.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes &lt;runway index&gt;.png. Every position is an offset from waypoint wp-1, which is
    ''' drawn at (x0, x0p). Третий_нужен, Второй_нужен and Расстояние_больше decide whether points
    ''' 3, 2 and waypoint wp-3 exist. As a side effect the method leaves
    ''' Стартовый_Порядковый_номер_ППМ at the label number after the origin's. wp must be at least
    ''' 2, or 3 when Расстояние_больше, for the Waypoint indexes to stay in range.
    ''' </summary>
    Sub создание_карты_схемы_подхода(ByVal порядковый_номер_полосы As Integer)
        ' Names without "p" hold longitude offsets and later x pixels; names with "p" hold
        ' latitude offsets and later y pixels. Decimals start at 0, so a point that is skipped
        ' stays at the origin's offset.
        Dim A3 As Decimal
        Dim A23 As Decimal
        Dim A23p As Decimal
        Dim A33 As Decimal
        Dim A33p As Decimal
        Dim A1 As Decimal
        Dim A1p As Decimal
        Dim A_TOD As Decimal
        Dim A_TODp As Decimal
        Dim A2 As Decimal
        Dim A2p As Decimal
        Dim A3p As Decimal
        Dim A4 As Decimal
        Dim A4p As Decimal
        'самое главное, что составляет разность начальной и финишной точек
        A4 = долгота_4th(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1))
        ' Only the longitude difference goes through Поправка_на_широту, using the point's
        ' latitude and the origin's latitude. The latitude difference is used as it is.
        A4 = Поправка_на_широту(A4, широта_4th(порядковый_номер_полосы), Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)))
        A4p = широта_4th(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))
        If Третий_нужен Then
            A3 = долгота_3th(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1))
            A3 = Поправка_на_широту(A3, широта_3th(порядковый_номер_полосы), Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)))
            A3p = широта_3th(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))
        End If
        If Второй_нужен Then
            A2 = долгота_2th(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1))
            A2 = Поправка_на_широту(A2, широта_2th(порядковый_номер_полосы), Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)))
            A2p = широта_2th(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))
        End If
        A1 = долгота_1th(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1))
        A1 = Поправка_на_широту(A1, широта_1th(порядковый_номер_полосы), Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)))
        A1p = широта_1th(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))

        A_TOD = долгота_TOD(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1))
        A_TOD = Поправка_на_широту(A_TOD, широта_TOD(порядковый_номер_полосы), Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)))
        A_TODp = широта_TOD(порядковый_номер_полосы) - Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))

        If Расстояние_больше Then
            ' Waypoint wp-3 is read only in the extended case. Otherwise A23 stays 0 and is also
            ' kept out of the bounds below.
            A23 = Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 3)) - Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1))
            A23 = Поправка_на_широту(A23, Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 3)), Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)))
            A23p = Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 3)) - Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))
        End If
        ' Waypoint wp-2 is always part of the scheme, both in the bounds and in the drawing.
        A33 = Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 2)) - Град_мин_сек_в_дес_дробь(Waypoint_долгота(wp - 1))
        A33 = Поправка_на_широту(A33, Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 2)), Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1)))
        A33p = Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 2)) - Град_мин_сек_в_дес_дробь(Waypoint_широта(wp - 1))

        ' Bounds start at zero so the origin waypoint wp-1 always lies inside them. Points 2 and 3
        ' stay zero when not needed, so they never move the bounds. TOD counts in every bound.
        Dim min As Double = 0
        If A1 < min Then min = A1
        If A2 < min Then min = A2
        If A3 < min Then min = A3
        If A4 < min Then min = A4
        If A33 < min Then min = A33
        If A_TOD < min Then min = A_TOD
        If Расстояние_больше Then
            If A23 < min Then min = A23
        End If
        Dim minp As Double = 0
        If A1p <= minp Then minp = A1p
        If A2p <= minp Then minp = A2p
        If A3p <= minp Then minp = A3p
        If A4p <= minp Then minp = A4p
        If A33p <= minp Then minp = A33p
        If A_TODp <= minp Then minp = A_TODp
        If Расстояние_больше Then
            If A23p <= minp Then minp = A23p
        End If

        Dim max As Double = 0
        If A1 >= max Then max = A1
        If A2 >= max Then max = A2
        If A3 >= max Then max = A3
        If A4 >= max Then max = A4
        If A33 >= max Then max = A33
        If A_TOD >= max Then max = A_TOD
        If Расстояние_больше Then
            If A23 >= max Then max = A23
        End If
        Dim maxp As Double = 0
        If A1p >= maxp Then maxp = A1p
        If A2p >= maxp Then maxp = A2p
        If A3p >= maxp Then maxp = A3p
        If A4p >= maxp Then maxp = A4p
        If A33p >= maxp Then maxp = A33p
        If A_TODp >= maxp Then maxp = A_TODp
        If Расстояние_больше Then
            If A23p >= maxp Then maxp = A23p
        End If


        ' Because min ≤ 0 ≤ max, this sum is the full span. For example, max 0.1 and min -0.4 give
        ' 0.5 degrees.
        Dim raznicax As Double = Math.Abs(max) + Math.Abs(min)
        Dim raznicaxp As Decimal = Math.Abs(maxp) + Math.Abs(minp)

        ' Spans over 4 degrees are replaced by the markers 1 and 2, which the branch below tests
        ' to fall back to a centred origin (256) and a fixed x0p of 300; the horizontal marker
        ' never wins the comparison. A real span of exactly 1 takes the same path.
        If raznicax > 4 Then raznicax = 1
        If raznicaxp > 4 Then raznicaxp = 2
        Dim масштабx As Integer = 1
        Dim x0 As Integer = 100
        Dim x0p As Integer = 0
        ' The wider axis sets the scale. With raznicax 0.5 and raznicaxp 0.3 the scale is 350/0.5
        ' = 700 px per degree, and with x0 = 100 the rightmost point lands no further than 450.
        ' The assignment to the Integer масштабx rounds, so 350/0.3 would give 1167.
        If raznicax > raznicaxp And raznicax <> 1 Then
            масштабx = 350 / raznicax
            ' When the negative side dominates, the origin moves right. With min -0.4 and max 0.1
            ' at scale 700, points fall between 400 - 280 = 120 and 470.
            If Math.Abs(min) > Math.Abs(max) Then x0 = 400
            ' Puts the point with the largest latitude offset 40 px below the top edge, since its
            ' pixel y is x0p - maxp * scale.
            x0p = maxp * масштабx + 40
        Else
            масштабx = 150
            ' This branch uses a fixed 150 px per degree. For a span of 2 degrees, x0 = (550 -
            ' 300) / 2 = 125.
            If raznicax = 1 Then
                x0 = 256
            Else
                x0 = (550 - raznicax * масштабx) / 2
            End If
            If raznicaxp = 2 Then
                x0p = 300
            Else
                x0p = maxp * масштабx + 40
            End If
        End If

        ' The height fits the latitude span plus a margin. For a span of 0.3 at scale 700 the
        ' height is 310, the lowest point sits at y = 40 + 210 = 250, and 60 px are left below it.
        Dim Image As Bitmap = New Bitmap(512, CInt(raznicaxp * масштабx + 100)) '  Создаем новый объект Bitmap
        Гр = Graphics.FromImage(Image) '  Делаем возможным рисование на Bitmap       
        Гр.DrawRectangle(Pens.Black, 0, 0, 511, raznicaxp * масштабx + 99)

        ' Both pens are disposed together with Гр and the bitmap at the end of the method.
        Dim Синий As New Pen(Color.Blue, 2)
        Dim Серый As New Pen(Color.LightGray, 1)

        'приведение поворотной точки к координатам фигуры
        A4 = x0 + A4 * масштабx
        ' From here the A values hold pixel positions, not degree offsets, so all bounds must be
        ' taken before this point. Screen y is x0p minus the offset, so larger latitude offsets are
        ' drawn higher.
        A4p = x0p - A4p * масштабx
        If Третий_нужен Then
            A3 = x0 + A3 * масштабx
            A3p = x0p - A3p * масштабx
        End If
        If Второй_нужен Then
            A2 = x0 + A2 * масштабx
            A2p = x0p - A2p * масштабx
        End If
        A1 = x0 + A1 * масштабx
        A1p = x0p - A1p * масштабx

        A_TOD = x0 + A_TOD * масштабx
        A_TODp = x0p - A_TODp * масштабx
        If Расстояние_больше Then
            A23 = x0 + A23 * масштабx
            A23p = x0p - A23p * масштабx
        End If

        A33 = x0 + A33 * масштабx
        A33p = x0p - A33p * масштабx

        'рисование фигуры

        If Расстояние_больше Then
            Гр.DrawLine(Синий, A33, A33p, A1, A1p)
        Else
            Гр.DrawLine(Серый, x0, x0p, A1, A1p)
            Гр.DrawLine(Серый, A33, A33p, A_TOD, A_TODp)
            Гр.DrawLine(Синий, A_TOD, A_TODp, A1, A1p)
        End If
        ' When both intermediate points are needed, the blue course runs 1 → 2 → 3 → 4.
        If Второй_нужен And Третий_нужен Then
            Гр.DrawLine(Синий, A1, A1p, A2, A2p)
            Гр.DrawLine(Синий, A2, A2p, A3, A3p)
            Гр.DrawLine(Синий, A3, A3p, A4, A4p)
        End If
        ' When only point 3 is needed, the course runs 1 → 3 → 4.
        If Второй_нужен = False And Третий_нужен Then
            Гр.DrawLine(Синий, A1, A1p, A3, A3p)
            Гр.DrawLine(Синий, A3, A3p, A4, A4p)
        End If
        ' When neither intermediate point is needed, point 1 joins point 4 directly.
        If Второй_нужен = False And Третий_нужен = False Then
            Гр.DrawLine(Синий, A1, A1p, A4, A4p)
        End If
        ' In the extended case the leg wp-3 → TOD is grey and TOD → wp-2 is blue, joining the blue
        ' wp-2 → point 1 line drawn earlier. Otherwise the earlier branch drew origin → 1 and wp-2
        ' → TOD in grey and TOD → 1 in blue.
        If Расстояние_больше Then
            Гр.DrawLine(Серый, A23, A23p, A_TOD, A_TODp)
            Гр.DrawLine(Синий, A_TOD, A_TODp, A33, A33p)
        End If
        Гр.DrawLine(Синий, A4, A4p, x0, x0p)


        Стартовый_Порядковый_номер_ППМ = Порядковый_номер_ППМ - 1
        ' Worked example with Порядковый_номер_ППМ = 5 and the short case: the counter starts at
        ' 4, wp-2 is labelled 3, TOD is 4.TOD, then points 1–4 are 5–8 and the origin is 9. In the
        ' extended case the counter starts at 3: wp-2 is labelled 4, TOD is 3.TOD, wp-3 is 2, and
        ' the counter reaches 5 before point 1.
        If Расстояние_больше Then Стартовый_Порядковый_номер_ППМ = Порядковый_номер_ППМ - 2

        Гр.FillEllipse(Brushes.Red, A33 - 4, A33p - 4, 8, 8)
        Гр.DrawEllipse(Pens.DarkRed, A33 - 4, A33p - 4, 8, 8)
        Гр.FillEllipse(Brushes.White, A33 - 3, A33p - 3, 3, 3)
        ' Waypoint wp-2 is labelled from Порядковый_номер_ППМ directly rather than from the
        ' running counter, with an offset that depends on the case.
        If Расстояние_больше Then
            Табличка_Подпись_точки(Гр, Порядковый_номер_ППМ - 1 & "." & Waypoint(wp - 2), A33, A33p)
        Else
            Табличка_Подпись_точки(Гр, Порядковый_номер_ППМ - 2 & "." & Waypoint(wp - 2), A33, A33p)
        End If


        Гр.FillEllipse(Brushes.Red, A_TOD - 4, A_TODp - 4, 8, 8)
        Гр.DrawEllipse(Pens.DarkRed, A_TOD - 4, A_TODp - 4, 8, 8)
        Гр.FillEllipse(Brushes.White, A_TOD - 3, A_TODp - 3, 3, 3)
        Табличка_Подпись_точки(Гр, Стартовый_Порядковый_номер_ППМ & ".TOD", A_TOD, A_TODp)
        Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
        ' After each labelled point the counter advances, and on reaching 10 it restarts at 1.
        If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1

        If Расстояние_больше Then
            Гр.FillEllipse(Brushes.Red, A23 - 4, A23p - 4, 8, 8)
            Гр.DrawEllipse(Pens.DarkRed, A23 - 4, A23p - 4, 8, 8)
            Гр.FillEllipse(Brushes.White, A23 - 3, A23p - 3, 3, 3)
            Табличка_Подпись_точки(Гр, Порядковый_номер_ППМ - 3 & "." & Waypoint(wp - 3), A23, A23p)
            Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
            If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
        End If

        Гр.FillEllipse(Brushes.Red, A1 - 4, A1p - 4, 8, 8)
        Гр.DrawEllipse(Pens.DarkRed, A1 - 4, A1p - 4, 8, 8)
        Гр.FillEllipse(Brushes.White, A1 - 3, A1p - 3, 3, 3)
        Табличка_Подпись_точки(Гр, Стартовый_Порядковый_номер_ППМ, A1, A1p)
        Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
        If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1

        If Второй_нужен Then
            Гр.FillEllipse(Brushes.Red, A2 - 4, A2p - 4, 8, 8)
            Гр.DrawEllipse(Pens.DarkRed, A2 - 4, A2p - 4, 8, 8)
            Гр.FillEllipse(Brushes.White, A2 - 3, A2p - 3, 3, 3)
            Табличка_Подпись_точки(Гр, Стартовый_Порядковый_номер_ППМ, A2, A2p)
            Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
            If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
        End If

        If Третий_нужен Then
            Гр.FillEllipse(Brushes.Red, A3 - 4, A3p - 4, 8, 8)
            Гр.DrawEllipse(Pens.DarkRed, A3 - 4, A3p - 4, 8, 8)
            Гр.FillEllipse(Brushes.White, A3 - 3, A3p - 3, 3, 3)
            Табличка_Подпись_точки(Гр, Стартовый_Порядковый_номер_ППМ, A3, A3p)
            Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
            If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1
        End If

        Гр.FillEllipse(Brushes.Red, A4 - 4, A4p - 4, 8, 8)
        Гр.DrawEllipse(Pens.DarkRed, A4 - 4, A4p - 4, 8, 8)
        Гр.FillEllipse(Brushes.White, A4 - 3, A4p - 3, 3, 3)
        Табличка_Подпись_точки(Гр, Стартовый_Порядковый_номер_ППМ, A4, A4p)
        Стартовый_Порядковый_номер_ППМ = Стартовый_Порядковый_номер_ППМ + 1
        If Стартовый_Порядковый_номер_ППМ = 10 Then Стартовый_Порядковый_номер_ППМ = 1

        Гр.FillEllipse(Brushes.Red, x0 - 4, x0p - 4, 8, 8)
        Гр.DrawEllipse(Pens.DarkRed, x0 - 4, x0p - 4, 8, 8)
        Гр.FillEllipse(Brushes.White, x0 - 3, x0p - 3, 3, 3)
        Табличка_Подпись_точки(Гр, Стартовый_Порядковый_номер_ППМ & "." & Waypoint(wp - 1), x0, x0p)

        ' Saving to the same runway index replaces that runway's earlier picture.
        Image.Save(Appfolder & "\" & порядковый_номер_полосы & ".png")
        Синий.Dispose() : Серый.Dispose() : Гр.Dispose() : Image.Dispose()
    End Sub

    ''' <summary>
    ''' Карта плана полета: точки маршрута по смещениям от первой точки, как в схеме подхода, ширина 512 px.
    ''' Номера точек те же, что в таблице страницы.
    ''' </summary>
    Sub создание_карты_схемы_плана_полета()
        ' The arrays have upper bound wp, but only indexes 0 to wp-1 are filled and used.
        Dim X(wp), Y(wp) As Single
        ' Single locals start at 0, and waypoint 0 has offset (0, 0), so the bounds always contain
        ' it.
        Dim minX, maxX, minY, maxY, масштаб As Single
        Dim Синий As New Pen(Color.Blue, 2)

        For i = 0 To wp - 1
            X(i) = Поправка_на_широту(Град_мин_сек_в_дес_дробь(Waypoint_долгота(i)) - Град_мин_сек_в_дес_дробь(Waypoint_долгота(0)), Град_мин_сек_в_дес_дробь(Waypoint_широта(i)), Град_мин_сек_в_дес_дробь(Waypoint_широта(0)))
            Y(i) = Град_мин_сек_в_дес_дробь(Waypoint_широта(i)) - Град_мин_сек_в_дес_дробь(Waypoint_широта(0))
            minX = Math.Min(minX, X(i))
            maxX = Math.Max(maxX, X(i))
            minY = Math.Min(minY, Y(i))
            maxY = Math.Max(maxY, Y(i))
        Next

        'Больший из размахов занимает 400 px
        масштаб = 400 / Math.Max(Math.Max(maxX - minX, maxY - minY), 0.01)
        ' Take spans of 2 and 1 degrees: the scale is 400/2 = 200 and the height is 1 × 200 + 100
        ' = 300. The 0.01 floor keeps the division finite when all waypoints coincide; the scale
        ' is then 40000 and the height 100.
        Dim Image As Bitmap = New Bitmap(512, CInt((maxY - minY) * масштаб + 100))
        Гр = Graphics.FromImage(Image)
        Гр.DrawRectangle(Pens.Black, 0, 0, 511, Image.Height - 1)

        ' Conversion and drawing share one pass. Segment i-1 → i can be drawn only because point
        ' i-1 was converted in the previous iteration. X runs from 56 to at most 456, which leaves
        ' equal 56 px margins in the 512 px width.
        For i = 0 To wp - 1
            X(i) = 56 + (X(i) - minX) * масштаб
            ' Flipping by maxY puts the northernmost waypoint at y = 60 and the southernmost at 60
            ' + span × scale, leaving 40 px under it.
            Y(i) = 60 + (maxY - Y(i)) * масштаб
            If i > 0 Then Гр.DrawLine(Синий, X(i - 1), Y(i - 1), X(i), Y(i))
        Next
        ' Dots are drawn in a separate pass so they sit on top of every line. The label number is
        ' i+1 plus one for each completed group of nine, capped at 3. So i = 8 gives 09, i = 9
        ' gives 11, i = 18 gives 21, i = 27 gives 31, and i = 36 gives 40.
        For i = 0 To wp - 1
            Гр.FillEllipse(Brushes.Red, X(i) - 4, Y(i) - 4, 8, 8)
            Гр.DrawEllipse(Pens.DarkRed, X(i) - 4, Y(i) - 4, 8, 8)
            Гр.FillEllipse(Brushes.White, X(i) - 3, Y(i) - 3, 3, 3)
            Табличка_Подпись_точки_план_полета(Гр, Format(i + 1 + Math.Min(i \ 9, 3), "00"), Waypoint(i), X(i), Y(i))
        Next

        ' The flight-plan map always goes to 0.png, next to the per-runway pictures.
        Image.Save(Appfolder & "\0.png")
        Синий.Dispose() : Гр.Dispose() : Image.Dispose()
    End Sub

    ''' <summary>
    ''' Полосы аэропорта назначения на компасе (218x218, как PictureBox1 в Выбор_полосы): каждая полоса через центр
    ''' по своему курсу, номер у ее торца.
    ''' </summary>
    Sub Создание_картинки_полосы_на_компасе()
        ' Everything is laid out around the centre (109, 109) of a 218 px square.
        Dim Image As Bitmap = New Bitmap(218, 218)
        Dim Полоса As New Pen(Color.DimGray, 6)
        Dim Font As New Font("Courier", 9, FontStyle.Bold)
        Dim X, Y As Single

        Гр = Graphics.FromImage(Image)
        Гр.DrawImage(My.Resources.Compas, 0, 0, 218, 218)
        ' Runways are read from index 1 to количество_полос - 1. The far end (218-X, 218-Y)
        ' mirrors the first end through the centre, so every line crosses the middle.
        For i = 1 To количество_полос - 1
            'Торец лежит против курса посадки
            X = 109 - 80 * Math.Sin(градусы_в_радианы(CDbl(курс_полосы(i))))
            ' With y growing downward, course 0 puts the numbered end at (109, 189) and the line
            ' runs up to (109, 29). Course 90 puts the numbered end at (29, 109).
            Y = 109 + 80 * Math.Cos(градусы_в_радианы(CDbl(курс_полосы(i))))
            Гр.DrawLine(Полоса, X, Y, 218 - X, 218 - Y)
            Гр.DrawString(номер_полосы(i), Font, Brushes.Black, X - 12, Y - 7)
        Next
        Гр.DrawImage(My.Resources.Center, 101, 101, 16, 16)

        ' The file name carries Номер, so each value gets its own compass picture.
        Image.Save(Appfolder & "\Runways" & Номер & ".png")
        Полоса.Dispose() : Font.Dispose() : Гр.Dispose() : Image.Dispose()
    End Sub

    ''' <summary>
    ''' Same label box as Табличка_Подпись_точки, but the text is Номер joined to Название with a
    ''' dot. The width allows 18 px for the number prefix.
    ''' </summary>
    Sub Табличка_Подпись_точки_план_полета(ByVal Гр As Graphics, ByVal Номер As String, ByVal Название As String, ByVal X As Decimal, ByVal Y As Decimal)
        ' The gradient is laid out over a fixed 20 px band at y = 45. Outside that band the brush
        ' repeats, so a label's shading depends on its Y.
        Dim Прямоуг As New Rectangle(90, 45, 50, 20)
        Dim Закрашивание_таблички As New Drawing2D.LinearGradientBrush(Прямоуг, Color.LightYellow, Color.White, 90.0F)
        Dim Font As New Font("Courier", 9, FontStyle.Regular)
        Dim Длинна_строки, p, q As Integer

        Длинна_строки = Len(Trim(Название)) * 9 + 18 + 4
        ' For Название "ABCDE" the width is 5 × 9 + 18 + 4 = 67. The half-width 33.5 rounds to 34
        ' in the Integer, so the box spans X-34 to X+33.
        p = Длинна_строки / 2
        q = 25
        X = X - p
        Y = Y - q
        Гр.FillRectangle(Закрашивание_таблички, X, Y, Длинна_строки, 15)
        Гр.DrawRectangle(Pens.Brown, X, Y, Длинна_строки, 15)
        Гр.DrawString(Номер & "." & Название, Font, Brushes.Black, X + 2, Y)
        Закрашивание_таблички.Dispose() : Font.Dispose()
    End Sub

    ''' <summary>
    ''' Centres a 15 px high box on X, with its top 25 px above Y. Its bottom edge then sits 10 px
    ''' above the point, clear of the 8 px dot. X and Y are ByVal, so shifting them does not touch
    ''' the caller's values.
    ''' </summary>
    Sub Табличка_Подпись_точки(ByVal Гр As Graphics, ByVal Название As String, ByVal X As Decimal, ByVal Y As Decimal)
        Dim Прямоуг As New Rectangle(90, 45, 50, 20)
        Dim Закрашивание_таблички As New Drawing2D.LinearGradientBrush(Прямоуг, Color.LightYellow, Color.White, 90.0F)
        Dim Font As New Font("Courier", 9, FontStyle.Regular)
        Dim Длинна_строки, p, q As Integer

        Длинна_строки = Len(Trim(Название)) * 9 + 4
        ' "4.TOD" gives a width of 5 × 9 + 4 = 49, and 24.5 rounds to the even 24. Trim affects
        ' only the width; the drawn text keeps any spaces.
        p = Длинна_строки / 2
        q = 25
        X = X - p
        Y = Y - q
        Гр.FillRectangle(Закрашивание_таблички, X, Y, Длинна_строки, 15)
        Гр.DrawRectangle(Pens.Brown, X, Y, Длинна_строки, 15)
        Гр.DrawString(Название, Font, Brushes.Black, X + 2, Y)
        Закрашивание_таблички.Dispose() : Font.Dispose()
    End Sub

End Class
