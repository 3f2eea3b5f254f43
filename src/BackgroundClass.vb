''' <summary>
''' Holds a screen background made of an optional bitmap loaded from a file and a GradientClass
''' overlay, and keeps both together through copying, list serialisation, drawing and disposal.
''' Setting PictureFile loads the bitmap that DrawBackground later paints, and the gradient is drawn
''' on top of it. SaveToList writes a tagged block that LoadFromList reads back in the same order,
''' handing the gradient part to GradientClass. The instance owns BackImage, so Dispose releases it.
''' </summary>
Public Class BackgroundClass
    Implements IDisposable

    ''' <summary>
    ''' Setting the file reloads BackImage: a rooted path or one containing ":" is used as given,
    ''' any other is taken relative to Application.StartupPath, and an empty string leaves no image.
    ''' </summary>
    Public Property PictureFile() As String
        Get
            Return _PictureFile
        End Get
        Set(ByVal value As String)
            _PictureFile = value
            ' Release the previous bitmap first so replacing or clearing the file does not keep
            ' its handle and file lock.
            If Not IsNothing(BackImage) Then BackImage.Dispose()
            BackImage = Nothing
            Try
                If PictureFile <> "" Then
                    If PictureFile.Contains(":") Or IO.Path.IsPathRooted(PictureFile) Then
                        BackImage = New Bitmap(PictureFile)
                    Else
                        BackImage = New Bitmap(Application.StartupPath & "\" & PictureFile)
                    End If
                End If
            Catch ex As Exception
                ' On a load failure the name is reset to empty, so a later SaveToList writes an
                ' empty name instead of the unreadable one.
                _PictureFile = ""
                BackImage = Nothing
                MsgBox("Could not open the file:" & vbNewLine & value)
            End Try
        End Set
    End Property
    Public BackImage As Image = Nothing
    Public Gradient As New GradientClass

    Public Function Clone() As BackgroundClass
        ' Clone is the function's return variable, and CopyTo fills it in place.
        Clone = New BackgroundClass
        CopyTo(Clone)
    End Function


    Public Sub CopyTo(ByRef TempBackground As BackgroundClass)
        ' The setter reloads the file, but the next lines replace that bitmap with a copy of this
        ' instance's image, so each object disposes only its own Image.
        TempBackground.PictureFile = _PictureFile
        If Not IsNothing(TempBackground.BackImage) Then TempBackground.BackImage.Dispose()
        TempBackground.BackImage = If(IsNothing(BackImage), Nothing, BackImage.Clone)
        Gradient.CopyTo(TempBackground.Gradient)
    End Sub

    Private _PictureFile As String = ""


    ''' <summary>
    ''' Reads tokens from TempStartIdx until the entry at the current index is "[EndBackground]",
    ''' and returns that index, leaving the end marker for the caller. Unknown tokens match no case
    ''' and are skipped, including the value after "[PictureFile]" on the next pass. For the list
    ''' [StartBackground], [PictureFile], a.bmp, [StartGradient]…, a call at 0 skips index 0, loads
    ''' a.bmp from index 2, skips index 2, then passes index 4 to the gradient loader. If no end
    ''' marker follows, List.Item throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Function LoadFromList(ByRef TempList As List(Of String), ByVal TempStartIdx As Integer) As Integer
        Dim ItemStr As String = ""
        Dim Idx As Integer = TempStartIdx

        Do
            ItemStr = TempList.Item(Idx)
            Idx = Idx + 1

            Select Case ItemStr
                Case "[PictureFile]"
                    PictureFile = TempList.Item(Idx)
                Case "[StartGradient]"
                    ' A fresh gradient replaces the current one, so no earlier settings carry into
                    ' the loaded block.
                    Gradient = New GradientClass
                    Idx = Gradient.LoadFromList(TempList, Idx)
            End Select

            ' This reads the next token without advancing, and the loop test decides whether it
            ' ends the block.
            ItemStr = TempList.Item(Idx)
        Loop Until ItemStr = "[EndBackground]"

        LoadFromList = Idx

    End Function

    Public Sub SaveToList(ByRef TempList As List(Of String))
        ' The tags are written in the order LoadFromList expects.
        TempList.Add("[StartBackground]")

        TempList.Add("[PictureFile]")
        ' The name is saved as set, so a relative path stays relative to the startup folder.
        TempList.Add(_PictureFile)

        Gradient.SaveToList(TempList)

        TempList.Add("[EndBackground]")
    End Sub


    Public Sub DrawBackground(ByRef TempPictureBox As PictureBox)

        If IsNothing(BackImage) = False Then
            ' The PictureBox receives the same Image object, so disposing this instance also
            ' disposes the image it shows. With no image, the box keeps its current one.
            TempPictureBox.Image = BackImage
        End If
        Gradient.DrawGradient(TempPictureBox)

    End Sub

    Public Sub DrawBackground(ByRef g As Graphics, ByVal TempX1 As Integer, ByVal TempY1 As Integer, ByVal TempWidth As Integer, ByVal TempHeight As Integer)
        If IsNothing(BackImage) = False Then
            ' The bitmap is stretched to fill the given rectangle.
            g.DrawImage(BackImage, TempX1, TempY1, TempWidth, TempHeight)
        End If
        ' The gradient is skipped only when both transparency values are 100 or more.
        If (Gradient.Transparency1 < 100.0F) Or (Gradient.Transparency2 < 100.0F) Then
            Gradient.DrawGradient(g, TempX1, TempY1, TempWidth, TempHeight)
        End If
    End Sub


    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag makes a second Dispose call do nothing.
        If Not Me.disposedValue Then
            If IsNothing(BackImage) = False Then
                BackImage.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
