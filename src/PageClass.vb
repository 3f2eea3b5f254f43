''' <summary>
''' Holds one printable sheet as a grid of labels, Columns wide and Rows high, with each LabelClass
''' stored in Labels under a "column,row" key such as "2,5". Every drawing and hit-testing method
''' splits the caller's rectangle into equal cells with the same formula: the width minus the gaps
''' between columns, shared evenly, and likewise for rows. A page drawn, clicked and navigated with
''' the same rectangle therefore lines up. GenerateLabels fills the grid, and SaveToList, AutoUPC
''' and the Left/Right/Top/Bottom navigation look up keys inside it, where a missing key makes the
''' Collection throw. SaveToList and LoadFromList exchange the page as a flat list of tag and value
''' lines framed by "[StartPage]" and "[EndPage]".
''' </summary>
Public Class PageClass
    ''' <summary>
    ''' Nothing in this class sets this flag; CopyTo leaves the target's flag alone and a Clone
    ''' starts at False. HasLabelBeenModified reads the labels' own flags, not this one.
    ''' </summary>
    Public Modified As Boolean = False

    ''' <summary>
    ''' Keys are 1-based plain integers, "1,1" to "4,12" for the default grid; Collection.Add
    ''' rejects a duplicate key, so each cell holds at most one label.
    ''' </summary>
    Public Labels As New Collection
    Public Columns As Integer = 4
    Public Rows As Integer = 12
    ''' <summary>
    ''' Gap between neighbouring cells, in the same units as the drawing rectangle; a row has
    ''' Columns − 1 gaps and the outer edges have none.
    ''' </summary>
    Public ColumnSpacing As Single = 1.0F
    Public RowSpacing As Single = 1.0F

    ''' <summary>
    ''' CopyTo fills the fresh page, so the clone holds LabelClass.Clone copies and its Modified
    ''' stays at the default False.
    ''' </summary>
    Public Function Clone() As PageClass
        Dim TempClass As New PageClass
        CopyTo(TempClass)
        Clone = TempClass
    End Function

    ''' <summary>
    ''' Overwrites the target's grid settings, then clears its labels and adds each label's Clone
    ''' under the same key, in this page's order, so the target ends as a copy rather than a merge.
    ''' </summary>
    Public Sub CopyTo(ByRef TempObject As PageClass)
        'Copy all but modified flag
        TempObject.Columns = Columns
        TempObject.ColumnSpacing = ColumnSpacing
        TempObject.Rows = Rows
        TempObject.RowSpacing = RowSpacing

        TempObject.Labels.Clear()
        Dim TempLabel As LabelClass
        For Each TempLabel In Labels
            TempObject.Labels.Add(TempLabel.Clone, TempLabel.Key)
        Next
    End Sub

    ''' <summary>
    ''' Reads one page starting at TempStartIdx and returns the index of the "[EndPage]" line that
    ''' stops it. Each tag line is followed by a value line; after a tag, TempIdx points at the
    ''' value, which the next pass reads as an unmatched tag and steps over. The entry at
    ''' TempStartIdx is consumed before the end test, and a list with no later "[EndPage]" runs off
    ''' the end and throws.
    ''' </summary>
    Public Function LoadFromList(ByRef TempList As List(Of String), ByVal TempStartIdx As Integer) As Integer
        Dim TempString As String = ""
        Dim TempIdx As Integer
        TempIdx = TempStartIdx
        Do
            TempString = TempList(TempIdx)
            TempIdx = TempIdx + 1
            Select Case TempString
                Case "[Columns]"
                    ' Val reads digits up to the first character it can't use and gives 0 for text
                    ' with no number, so "6" gives 6; the Double is narrowed into the Integer
                    ' field.
                    Columns = Val(TempList(TempIdx))
                Case "[Rows]"
                    Rows = Val(TempList(TempIdx))
                Case "[ColumnSpacing]"
                    ' Val takes "." as the decimal point, matching the invariant-culture text
                    ' SaveToList writes, so "1.5" loads as 1.5 whatever the system locale.
                    ColumnSpacing = Val(TempList(TempIdx))
                Case "[RowSpacing]"
                    RowSpacing = Val(TempList(TempIdx))
                Case "[StartLabel]"
                    Dim TempLabel As New LabelClass
                    ' The label reads its own block and hands back the index where it stopped, so
                    ' the page loop carries on from there.
                    TempIdx = TempLabel.LoadFromList(TempList, TempIdx)
                    ' Remove then Add replaces the label held under that key; Add alone would
                    ' throw on a duplicate key.
                    Labels.Remove(TempLabel.Key)
                    Labels.Add(TempLabel, TempLabel.Key)
            End Select
            ' Peeks without advancing, so the returned index still points at "[EndPage]".
            TempString = TempList(TempIdx)
        Loop While (TempString <> "[EndPage]")
        LoadFromList = TempIdx
    End Function

    ''' <summary>
    ''' Writes tags and values in the order LoadFromList reads them. Labels are written row by row,
    ''' left to right, and only for keys inside the current Columns × Rows grid. A label left
    ''' outside after the grid shrinks is not saved, and a missing key inside it throws.
    ''' </summary>
    Public Sub SaveToList(ByRef TempList As List(Of String))
        TempList.Add("[StartPage]")

        TempList.Add("[Columns]")
        TempList.Add(Columns.ToString)
        TempList.Add("[Rows]")
        TempList.Add(Rows.ToString)
        TempList.Add("[ColumnSpacing]")
        ' Invariant culture keeps "." as the separator so Val reads the number back on any locale;
        ' the Integer fields need no culture.
        TempList.Add(ColumnSpacing.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[RowSpacing]")
        TempList.Add(RowSpacing.ToString(Globalization.CultureInfo.InvariantCulture))
        Dim TempLabel As String
        Dim CIdx As Integer
        Dim RIdx As Integer
        For RIdx = 1 To Rows
            For CIdx = 1 To Columns
                ' Format with an empty pattern gives the bare number, so column 3, row 2 builds
                ' "3,2", the same key GenerateLabels creates.
                TempLabel = Format(CIdx, "") & "," & Format(RIdx, "")
                Labels.Item(TempLabel).SaveToList(TempList)
            Next
        Next
        TempList.Add("[EndPage]")
    End Sub

    ''' <summary>
    ''' Adds a blank label for each grid key that has none, column by column, and leaves existing
    ''' labels and their content untouched. Labels whose keys fall outside a shrunk grid are not
    ''' removed, and a second call adds nothing.
    ''' </summary>
    Public Sub GenerateLabels()
        Dim RIdx As Integer
        Dim CIdx As Integer
        Dim TempLabel As LabelClass
        Dim TempKey As String
        For CIdx = 1 To Columns
            For RIdx = 1 To Rows
                TempLabel = New LabelClass
                TempKey = Format(CIdx, "") & "," & Format(RIdx, "")
                ' Only missing keys get a label, so growing from 4 to 5 columns adds "5,1" to
                ' "5,12" and keeps the rest.
                If Labels.Contains(TempKey) = False Then
                    TempLabel.Key = TempKey
                    Labels.Add(TempLabel, TempKey)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws only a black outline for each cell, with no label content.
    ''' </summary>
    Public Sub PrintPagePreview(ByRef g As Graphics,
                                ByVal TempDrawRectangle As Rectangle)
        Dim TempLabelWidth As Decimal
        Dim TempLabelHeight As Decimal
        Dim CIdx, RIdx As Decimal


        ' With a 400-wide rectangle, 4 columns and spacing 1, the width is (400 − 3 × 1) / 4 =
        ' 99.25. It is kept as Decimal here, so the fraction carries into each offset until the
        ' Rectangle constructor rounds to whole units.
        TempLabelWidth = (TempDrawRectangle.Width - (Columns - 1) * ColumnSpacing) / Columns
        TempLabelHeight = (TempDrawRectangle.Height - (Rows - 1) * RowSpacing) / Rows

        For CIdx = 1 To Columns
            For RIdx = 1 To Rows
                Dim TempLabelRectangle As Rectangle
                ' A cell's origin is the page corner plus the cells and gaps before it, so column
                ' 3 in the example starts 2 × 99.25 + 2 × 1 = 200.5 to the right of X.
                TempLabelRectangle = New Rectangle(TempDrawRectangle.X + TempLabelWidth * (CIdx - 1) + ColumnSpacing * (CIdx - 1),
                                                    TempDrawRectangle.Y + TempLabelHeight * (RIdx - 1) + RowSpacing * (RIdx - 1),
                                                    TempLabelWidth,
                                                    TempLabelHeight)
                g.DrawRectangle(Pens.Black, TempLabelRectangle)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws the content of each grid cell by passing its key to DrawLabel, which works out the
    ''' cell from the key and the whole-page rectangle. TempHighRes is forwarded unchanged, and the
    ''' low-resolution scale stays at DrawLabel's default of 2.
    ''' </summary>
    Public Sub PrintPage(ByRef g As Graphics,
                         ByVal TempDrawRectangle As Rectangle,
                         ByVal TempHighRes As Boolean)
        Dim TempLabelWidth As Decimal
        Dim TempLabelHeight As Decimal
        Dim CIdx, RIdx As Decimal


        TempLabelWidth = (TempDrawRectangle.Width - (Columns - 1) * ColumnSpacing) / Columns
        TempLabelHeight = (TempDrawRectangle.Height - (Rows - 1) * RowSpacing) / Rows

        For CIdx = 1 To Columns
            For RIdx = 1 To Rows
                Dim TempLabelRectangle As Rectangle
                TempLabelRectangle = New Rectangle(TempDrawRectangle.X + TempLabelWidth * (CIdx - 1) + ColumnSpacing * (CIdx - 1),
                                                    TempDrawRectangle.Y + TempLabelHeight * (RIdx - 1) + RowSpacing * (RIdx - 1),
                                                    TempLabelWidth,
                                                    TempLabelHeight)
                ' Skips a cell whose stored item is Nothing; the Decimal counters format as "3"
                ' and not "3.0", so the key matches the ones GenerateLabels builds.
                If IsNothing(Labels(Format(CIdx, "") & "," & Format(RIdx, ""))) = False Then
                    Call DrawLabel(g, TempDrawRectangle, TempHighRes, Format(CIdx, "") & "," & Format(RIdx, ""))
                End If

            Next
        Next
    End Sub

    ''' <summary>
    ''' Prints a centred title, then rulers along all four edges whose printed values are drawing
    ''' units divided by 100. Each ruler has long marks every 20 units, middle marks at the odd tens
    ''' and short marks at the fives between them. The left and right rulers reuse the top ruler's
    ''' code under a rotated transform.
    ''' </summary>
    Public Sub PrintCalibration(ByRef g As Graphics,
                                ByVal TempDrawRectangle As Rectangle)
        Dim TempStringFormat As New StringFormat
        TempStringFormat.Alignment = StringAlignment.Center
        TempStringFormat.LineAlignment = StringAlignment.Center
        Dim TempFont As New Font("Arial", 18)
        Dim TempPoint As Point
        Dim TempString As String
        TempString = "Power Label Maker 2"
        ' The two title lines are centred 12 units above and 12 units below the middle of the
        ' rectangle.
        TempPoint = New Point(TempDrawRectangle.Width / 2 + TempDrawRectangle.Left,
                              TempDrawRectangle.Height / 2 + TempDrawRectangle.Top - 12)
        g.DrawString(TempString, TempFont, Brushes.Black, TempPoint, TempStringFormat)
        TempString = "Calibration sheet"
        TempPoint = New Point(TempDrawRectangle.Width / 2 + TempDrawRectangle.Left,
                              TempDrawRectangle.Height / 2 + TempDrawRectangle.Top + 12)
        g.DrawString(TempString, TempFont, Brushes.Black, TempPoint, TempStringFormat)
        ' The title font is disposed before the variable takes the smaller ruler font, which is
        ' disposed at the end.
        TempFont.Dispose()
        TempStringFormat.Dispose()
        TempFont = New Font("Arial", 8)
        Dim TempX, TempY As Decimal

        'Draw Left Labels
        TempX = TempDrawRectangle.Left
        For TempY = TempDrawRectangle.Top + 10 To TempDrawRectangle.Top + 100 Step 20
            ' With Top at 0 this draws 150-long marks at 10, 30, 50, 70 and 90, labelled "0.10" to
            ' "0.90". The value comes from the absolute coordinate, not the distance from Top, and
            ' the text sits 6 units above its mark.
            g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 150, TempY - 6))
            g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 150, TempY))
        Next

        'Draw right labels
        For TempY = TempDrawRectangle.Top To TempDrawRectangle.Top + 100 Step 20
            ' Longest, 175-long marks at 0, 20, up to 100, labelled "0.00" to "1.00".
            g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 175, TempY - 6))
            g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 175, TempY))
        Next

        'Tick marks
        For TempY = TempDrawRectangle.Top + 5 To TempDrawRectangle.Top + 100 Step 5
            ' Skips multiples of 10, which the two loops above already drew: 15 gives 1.5 against
            ' Int 1 and is drawn, while 20 gives 2 against 2 and is skipped.
            If Int(TempY / 10) <> TempY / 10 Then
                g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 125, TempY - 6))
                g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 125, TempY))
            End If
        Next


        g.DrawString("Top margin", TempFont, Brushes.Black, New Point(TempX + 175, TempDrawRectangle.Top + 100 + 8))

        ' The bottom ruler counts inward from the rectangle's Width and Height, so marks give the
        ' distance up from the bottom edge: with Height 1100, the mark at 1090 reads "0.10".
        TempX = TempDrawRectangle.Width
        For TempY = TempDrawRectangle.Height - 10 To TempDrawRectangle.Height - 100 Step -20
            g.DrawString(Format(Math.Abs(TempY - TempDrawRectangle.Height) / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX - 150 - 25, TempY - 6))
            g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX - 150, TempY))
        Next

        For TempY = TempDrawRectangle.Height To TempDrawRectangle.Height - 100 Step -20
            g.DrawString(Format(Math.Abs(TempY - TempDrawRectangle.Height) / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX - 175 - 25, TempY - 6))
            g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX - 175, TempY))
        Next

        For TempY = TempDrawRectangle.Height - 5 To TempDrawRectangle.Height - 100 Step -5
            If Int(TempY / 10) <> TempY / 10 Then
                g.DrawString(Format(Math.Abs(TempY - TempDrawRectangle.Height) / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX - 125 - 25, TempY - 6))
                g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX - 125, TempY))
            End If
        Next

        g.DrawString("Bottom margin", TempFont, Brushes.Black, New Point(TempX - 175 - 25, TempDrawRectangle.Height - 100 - 20))


        'Rotate and do same for left and right
        Dim TempGraphicsState As Drawing2D.GraphicsState
        ' Save and Restore bracket each rotation, so the next side and the caller start from the
        ' untouched transform.
        TempGraphicsState = g.Save()
        ' Both calls prepend, so a point is translated first and then rotated, and (x, y) lands at
        ' (y, Height − x). The top ruler's horizontal marks at y = 10 become vertical marks 10
        ' units in from the left edge, rising 150 from the bottom.
        g.RotateTransform(270)
        g.TranslateTransform(-TempDrawRectangle.Height, 0)

        'Draw Left Labels
        TempX = TempDrawRectangle.Left
        For TempY = TempDrawRectangle.Top + 10 To TempDrawRectangle.Top + 100 Step 20
            g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 150, TempY - 6))
            g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 150, TempY))
        Next

        'Draw right labels
        For TempY = TempDrawRectangle.Top To TempDrawRectangle.Top + 100 Step 20
            g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 175, TempY - 6))
            g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 175, TempY))
        Next

        'Tick marks
        For TempY = TempDrawRectangle.Top + 5 To TempDrawRectangle.Top + 100 Step 5
            If Int(TempY / 10) <> TempY / 10 Then
                g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 125, TempY - 6))
                g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 125, TempY))
            End If
        Next


        g.DrawString("Left margin", TempFont, Brushes.Black, New Point(TempX + 175, TempDrawRectangle.Top + 100 + 8))


        g.Restore(TempGraphicsState)
        TempGraphicsState = g.Save()
        g.RotateTransform(90)
        g.TranslateTransform(0, -TempDrawRectangle.Width)


        'Draw Left Labels
        TempX = TempDrawRectangle.Left
        For TempY = TempDrawRectangle.Top + 10 To TempDrawRectangle.Top + 100 Step 20
            g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 150, TempY - 6))
            g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 150, TempY))
        Next

        'Draw right labels
        For TempY = TempDrawRectangle.Top To TempDrawRectangle.Top + 100 Step 20
            g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 175, TempY - 6))
            g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 175, TempY))
        Next

        'Tick marks
        For TempY = TempDrawRectangle.Top + 5 To TempDrawRectangle.Top + 100 Step 5
            If Int(TempY / 10) <> TempY / 10 Then
                g.DrawString(Format(TempY / 100, "0.00"), TempFont, Brushes.Black, New Point(TempX + 125, TempY - 6))
                g.DrawLine(Pens.Black, New Point(TempX, TempY), New Point(TempX + 125, TempY))
            End If
        Next


        g.DrawString("Right margin", TempFont, Brushes.Black, New Point(TempX + 175, TempDrawRectangle.Top + 100 + 8))

        g.Restore(TempGraphicsState)
        TempFont.Dispose()
    End Sub

    ''' <summary>
    ''' Draws one label, found by its "column,row" key, into the cell that key occupies within
    ''' TempDrawRectangle. The column and row come from parts 1 and 2 of the key through
    ''' General.GetStringSection and Val. The cell size is held in Integer, so it is rounded before
    ''' the offsets are multiplied: 99.25 becomes 99, and column 3 starts 200 to the right of X.
    ''' </summary>
    Public Sub DrawLabel(ByRef g As Graphics,
                         ByVal TempDrawRectangle As Rectangle,
                         ByVal TempHighRes As Boolean,
                         ByVal TempLabelKey As String,
                         Optional ByVal TempLowResScale As Integer = 2)
        Dim TempLabel As LabelClass = Nothing
        Dim TempLabelHeight, TempLabelWidth As Integer
        Dim TempLabelRectangle As Rectangle
        Dim TempColumnIdx As Integer = Val(General.GetStringSection(TempLabelKey, ",", 1))
        Dim TempRowIdx As Integer = Val(General.GetStringSection(TempLabelKey, ",", 2))
        TempLabelWidth = (TempDrawRectangle.Width - (Columns - 1) * ColumnSpacing) / Columns
        TempLabelHeight = (TempDrawRectangle.Height - (Rows - 1) * RowSpacing) / Rows


        TempLabelRectangle = New Rectangle(TempDrawRectangle.X + TempLabelWidth * (TempColumnIdx - 1) + ColumnSpacing * (TempColumnIdx - 1),
                                            TempDrawRectangle.Y + TempLabelHeight * (TempRowIdx - 1) + RowSpacing * (TempRowIdx - 1),
                                            TempLabelWidth,
                                            TempLabelHeight)

        If IsNothing(Labels(Format(TempColumnIdx, "") & "," & Format(TempRowIdx, ""))) = False Then
            TempLabel = Labels(Format(TempColumnIdx, "") & "," & Format(TempRowIdx, ""))
            ' TempHighRes and TempLowResScale go straight to LabelClass.DrawLabel with the cell's
            ' position and size.
            TempLabel.DrawLabel(g, TempLabelRectangle.X, TempLabelRectangle.Y, TempLabelRectangle.Width, TempLabelRectangle.Height, TempHighRes, TempLowResScale)
        End If
    End Sub

    ''' <summary>
    ''' Returns the key of the cell containing TempPoint, or "" when the point falls in a gap or
    ''' outside the grid. Edges count as inside, so with ColumnSpacing 0 a point on a shared border
    ''' matches two cells, and the later one in the scan, the higher column, wins.
    ''' </summary>
    Public Function FindLabelKey(ByVal TempDrawRectangle As Rectangle,
                                 ByVal TempPoint As Point) As String
        Dim TempDesiredRectangle As Rectangle
        FindLabelKey = ""

        Dim TempLabelHeight, TempLabelWidth As Integer
        TempLabelWidth = (TempDrawRectangle.Width - (Columns - 1) * ColumnSpacing) / Columns
        TempLabelHeight = (TempDrawRectangle.Height - (Rows - 1) * RowSpacing) / Rows

        For CIdx = 1 To Columns
            For RIdx = 1 To Rows
                TempDesiredRectangle = New Rectangle(TempDrawRectangle.X + TempLabelWidth * (CIdx - 1) + ColumnSpacing * (CIdx - 1),
                                                    TempDrawRectangle.Y + TempLabelHeight * (RIdx - 1) + RowSpacing * (RIdx - 1),
                                                    TempLabelWidth,
                                                    TempLabelHeight)
                If TempPoint.X >= TempDesiredRectangle.X And
                    TempPoint.Y >= TempDesiredRectangle.Y And
                    TempPoint.X <= TempDesiredRectangle.X + TempDesiredRectangle.Width And
                    TempPoint.Y <= TempDesiredRectangle.Y + TempDesiredRectangle.Height Then
                    FindLabelKey = Format(CIdx, "") & "," & Format(RIdx, "")
                End If
            Next
        Next

    End Function

    ''' <summary>
    ''' Returns how far across its cell TempPoint lies, from 0 at the left edge to 1 at the right: a
    ''' cell at X 200 with width 99 and a point at X 250 give 50 / 99 ≈ 0.505. A point in no cell
    ''' returns 0, the same as a hit on a left edge.
    ''' </summary>
    Public Function FindLabelPositionX(ByVal TempDrawRectangle As Rectangle,
                                       ByVal TempPoint As Point) As Single
        Dim TempDesiredRectangle As Rectangle
        Dim TempLabelHeight, TempLabelWidth As Integer
        Dim TempRetVal As Single

        TempLabelWidth = (TempDrawRectangle.Width - (Columns - 1) * ColumnSpacing) / Columns
        TempLabelHeight = (TempDrawRectangle.Height - (Rows - 1) * RowSpacing) / Rows

        For CIdx = 1 To Columns
            For RIdx = 1 To Rows
                TempDesiredRectangle = New Rectangle(TempDrawRectangle.X + TempLabelWidth * (CIdx - 1) + ColumnSpacing * (CIdx - 1),
                                                    TempDrawRectangle.Y + TempLabelHeight * (RIdx - 1) + RowSpacing * (RIdx - 1),
                                                    TempLabelWidth,
                                                    TempLabelHeight)
                If TempPoint.X >= TempDesiredRectangle.X And
                    TempPoint.Y >= TempDesiredRectangle.Y And
                    TempPoint.X <= TempDesiredRectangle.X + TempDesiredRectangle.Width And
                    TempPoint.Y <= TempDesiredRectangle.Y + TempDesiredRectangle.Height Then
                    TempRetVal = (TempPoint.X - TempDesiredRectangle.X) / TempDesiredRectangle.Width
                End If
            Next
        Next
        FindLabelPositionX = TempRetVal
    End Function


    ''' <summary>
    ''' Same scan as FindLabelPositionX, measured down from the cell's top edge; a point in no cell
    ''' returns 0.
    ''' </summary>
    Public Function FindLabelPositionY(ByVal TempDrawRectangle As Rectangle,
                                       ByVal TempPoint As Point) As Single
        Dim TempDesiredRectangle As Rectangle
        Dim TempLabelHeight, TempLabelWidth As Integer
        Dim TempRetVal As Single

        TempLabelWidth = (TempDrawRectangle.Width - (Columns - 1) * ColumnSpacing) / Columns
        TempLabelHeight = (TempDrawRectangle.Height - (Rows - 1) * RowSpacing) / Rows

        For CIdx = 1 To Columns
            For RIdx = 1 To Rows
                TempDesiredRectangle = New Rectangle(TempDrawRectangle.X + TempLabelWidth * (CIdx - 1) + ColumnSpacing * (CIdx - 1),
                                                    TempDrawRectangle.Y + TempLabelHeight * (RIdx - 1) + RowSpacing * (RIdx - 1),
                                                    TempLabelWidth,
                                                    TempLabelHeight)
                If TempPoint.X >= TempDesiredRectangle.X And
                    TempPoint.Y >= TempDesiredRectangle.Y And
                    TempPoint.X <= TempDesiredRectangle.X + TempDesiredRectangle.Width And
                    TempPoint.Y <= TempDesiredRectangle.Y + TempDesiredRectangle.Height Then
                    TempRetVal = (TempPoint.Y - TempDesiredRectangle.Y) / TempDesiredRectangle.Height
                End If
            Next
        Next
        FindLabelPositionY = TempRetVal
    End Function

    ''' <summary>
    ''' Uses the same Integer cell sizes as DrawLabel, so the rectangle matches where content is
    ''' drawn; a miss returns an all-zero Rectangle.
    ''' </summary>
    Public Function GetLabelRectangle(ByVal TempDrawRectangle As Rectangle,
                                      ByVal TempPoint As Point) As Rectangle
        Dim TempDesiredRectangle As Rectangle
        Dim TempLabelHeight, TempLabelWidth As Integer
        Dim TempReturnRectangle As Rectangle

        TempLabelWidth = (TempDrawRectangle.Width - (Columns - 1) * ColumnSpacing) / Columns
        TempLabelHeight = (TempDrawRectangle.Height - (Rows - 1) * RowSpacing) / Rows

        For CIdx = 1 To Columns
            For RIdx = 1 To Rows
                TempDesiredRectangle = New Rectangle(TempDrawRectangle.X + TempLabelWidth * (CIdx - 1) + ColumnSpacing * (CIdx - 1),
                                                    TempDrawRectangle.Y + TempLabelHeight * (RIdx - 1) + RowSpacing * (RIdx - 1),
                                                    TempLabelWidth,
                                                    TempLabelHeight)
                If TempPoint.X >= TempDesiredRectangle.X And
                    TempPoint.Y >= TempDesiredRectangle.Y And
                    TempPoint.X <= TempDesiredRectangle.X + TempDesiredRectangle.Width And
                    TempPoint.Y <= TempDesiredRectangle.Y + TempDesiredRectangle.Height Then
                    TempReturnRectangle = TempDesiredRectangle
                End If
            Next
        Next

        GetLabelRectangle = TempReturnRectangle
    End Function

    ''' <summary>
    ''' Finds where the shape held in Prg.CurrentInput sits on the page, matching by reference with
    ''' Is. DrawFocus gets the cell-to-label scale, and its returned point is treated as being in
    ''' the label's original units, then mapped into the cell. Returns Point(0, 0) when no shape
    ''' matches.
    ''' </summary>
    Public Function GetInputPosition(ByRef g As Graphics,
                                     ByVal TempDrawRectangle As Rectangle,
                                     ByVal TempHighRes As Boolean,
                                     ByVal TempLabelKey As String) As Point
        Dim TempLabel As LabelClass = Nothing
        Dim TempLabelHeight, TempLabelWidth As Integer
        Dim TempLabelRectangle As Rectangle
        Dim TempColumnIdx As Integer = Val(General.GetStringSection(TempLabelKey, ",", 1))
        Dim TempRowIdx As Integer = Val(General.GetStringSection(TempLabelKey, ",", 2))
        Dim TempWorkingPoint As New Point
        TempLabelWidth = (TempDrawRectangle.Width - (Columns - 1) * ColumnSpacing) / Columns
        TempLabelHeight = (TempDrawRectangle.Height - (Rows - 1) * RowSpacing) / Rows


        TempLabelRectangle = New Rectangle(TempDrawRectangle.X + TempLabelWidth * (TempColumnIdx - 1) + ColumnSpacing * (TempColumnIdx - 1),
                                            TempDrawRectangle.Y + TempLabelHeight * (TempRowIdx - 1) + RowSpacing * (TempRowIdx - 1),
                                            TempLabelWidth,
                                            TempLabelHeight)

        If IsNothing(Labels(Format(TempColumnIdx, "") & "," & Format(TempRowIdx, ""))) = False Then
            TempLabel = Labels(Format(TempColumnIdx, "") & "," & Format(TempRowIdx, ""))
            Dim TempShape
            For Each TempShape In TempLabel.Shapes
                If TempShape Is Prg.CurrentInput Then
                    Dim TempXScale, TempYScale As Single
                    Dim TempPoint As Point
                    Dim NewX, NewY As Single
                    ' A label 200 units wide shown in a 100-wide cell gives a scale of 0.5.
                    TempXScale = TempLabelRectangle.Width / TempLabel.OriginalWidth
                    TempYScale = TempLabelRectangle.Height / TempLabel.OriginalHeight
                    TempPoint = TempShape.DrawFocus(g, TempXScale, TempYScale)
                    ' Turns the point into a fraction of the label, then places it in the cell: X
                    ' 50 on a 200-wide label is 0.25, so in a cell at X 300 with width 100 the
                    ' result is 300 + 25 = 325.
                    NewX = TempPoint.X / TempLabel.OriginalWidth
                    NewY = TempPoint.Y / TempLabel.OriginalHeight
                    NewX = TempLabelRectangle.X + NewX * TempLabelRectangle.Width
                    NewY = TempLabelRectangle.Y + NewY * TempLabelRectangle.Height
                    TempWorkingPoint = New Point(NewX, NewY)
                End If
            Next
        End If

        GetInputPosition = TempWorkingPoint
    End Function

    ''' <summary>
    ''' Gives the previous label in reading order: one column left, or the last column of the row
    ''' above. On a 4-column grid "1,3" gives "4,2", and "1,1" gives Nothing. The key parts convert
    ''' straight to Integer, so non-numeric text throws where Val would give 0.
    ''' </summary>
    Public Function GetLabelLeft(ByRef TempCurrentLabel As LabelClass) As LabelClass
        Dim TempColumnIdx As Integer = General.GetStringSection(TempCurrentLabel.Key, ",", 1)
        Dim TempRowIdx As Integer = General.GetStringSection(TempCurrentLabel.Key, ",", 2)
        If TempColumnIdx > 1 Then
            GetLabelLeft = Labels.Item(Format(TempColumnIdx - 1, "") & "," & Format(TempRowIdx, ""))
        ElseIf TempRowIdx > 1 Then
            GetLabelLeft = Labels.Item(Format(Columns, "") & "," & Format(TempRowIdx - 1, ""))
        Else
            GetLabelLeft = Nothing
        End If
    End Function

    ''' <summary>
    ''' Gives the next label in reading order, wrapping to column 1 of the row below: "4,2" gives
    ''' "1,3", and the last cell gives Nothing.
    ''' </summary>
    Public Function GetLabelRight(ByRef TempCurrentLabel As LabelClass) As LabelClass
        Dim TempColumnIdx As Integer = General.GetStringSection(TempCurrentLabel.Key, ",", 1)
        Dim TempRowIdx As Integer = General.GetStringSection(TempCurrentLabel.Key, ",", 2)
        If TempColumnIdx < Columns Then
            GetLabelRight = Labels.Item(Format(TempColumnIdx + 1, "") & "," & Format(TempRowIdx))
        ElseIf TempRowIdx < Rows Then
            GetLabelRight = Labels.Item("1," & Format(TempRowIdx + 1, ""))
        Else
            GetLabelRight = Nothing
        End If
    End Function

    ''' <summary>
    ''' Moves in column order: up one row, or to the bottom row of the previous column, so "2,1"
    ''' gives "1,12" on a 12-row grid and "1,1" gives Nothing.
    ''' </summary>
    Public Function GetLabelTop(ByRef TempCurrentLabel As LabelClass) As LabelClass
        Dim TempColumnIdx As Integer = General.GetStringSection(TempCurrentLabel.Key, ",", 1)
        Dim TempRowIdx As Integer = General.GetStringSection(TempCurrentLabel.Key, ",", 2)
        If TempRowIdx > 1 Then
            GetLabelTop = Labels.Item(Format(TempColumnIdx, "") & "," & Format(TempRowIdx - 1, ""))
        ElseIf TempColumnIdx > 1 Then
            GetLabelTop = Labels.Item(Format(TempColumnIdx - 1, "") & "," & Format(Rows, ""))
        Else
            GetLabelTop = Nothing
        End If
    End Function

    ''' <summary>
    ''' Down one row, or to the top of the next column: "1,12" gives "2,1", and "4,12" on the
    ''' default grid gives Nothing.
    ''' </summary>
    Public Function GetLabelBottom(ByRef TempCurrentLabel As LabelClass) As LabelClass
        Dim TempColumnIdx As Integer = General.GetStringSection(TempCurrentLabel.Key, ",", 1)
        Dim TempRowIdx As Integer = General.GetStringSection(TempCurrentLabel.Key, ",", 2)
        If TempRowIdx < Rows Then
            GetLabelBottom = Labels.Item(Format(TempColumnIdx, "") & "," & Format(TempRowIdx + 1, ""))
        ElseIf TempColumnIdx < Columns Then
            GetLabelBottom = Labels.Item(Format(TempColumnIdx + 1, "") & ",1")
        Else
            GetLabelBottom = Nothing
        End If
    End Function

    ''' <summary>
    ''' The untyped parameter makes the call late-bound, so the object only needs a parameterless
    ''' GetNextEditableText at run time; its result is passed straight through.
    ''' </summary>
    Public Function GetNextEditableText(ByRef TempCurrentLabel)
        GetNextEditableText = TempCurrentLabel.GetNextEditableText()
    End Function


    ''' <summary>
    ''' Numbers every shape named "UPC" on visible labels, row by row and left to right, with no
    ''' gaps. Starting at 1000 with UPC shapes on "1,1" and "2,1" gives 1000 and 1001. A label with
    ''' two UPC shapes takes two numbers, and hidden labels take none. An 11-digit start such as
    ''' 12345678901 counts on.
    ''' </summary>
    Public Sub AutoUPC(ByVal TempStartValue As Long)
        'Find first label, and start numbering
        Dim TempShape
        Dim TempValue As Long
        Dim CIdx, RIdx As Integer
        TempValue = TempStartValue
        ' Rows outer and columns inner give the row-by-row order, and a grid key with no label
        ' throws here.
        For RIdx = 1 To Rows
            For CIdx = 1 To Columns
                If Labels(Format(CIdx, "") & "," & Format(RIdx, "")).Visible Then
                    For Each TempShape In Labels(Format(CIdx, "") & "," & Format(RIdx, "")).Shapes
                        ' TempShape is untyped, so Name and Value are resolved at run time on
                        ' whatever shape types the label holds.
                        If TempShape.Name = "UPC" Then
                            TempShape.Value = TempValue
                            TempValue += 1
                            ' Marks the label so HasLabelBeenModified reports the renumbering; the
                            ' page's own Modified flag is left alone.
                            Labels.Item(Format(CIdx, "") & "," & Format(RIdx, "")).Modified = True
                        End If
                    Next
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' True if any label's flag is set, and False for an empty Labels; the page's own Modified
    ''' field is not read. The scan runs through every label even after a hit.
    ''' </summary>
    Public Function HasLabelBeenModified() As Boolean
        Dim TempLabel As LabelClass
        HasLabelBeenModified = False

        For Each TempLabel In Labels
            If TempLabel.Modified Then
                HasLabelBeenModified = True
            End If

        Next
    End Function


End Class
