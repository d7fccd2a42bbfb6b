Option Strict On
Option Explicit On

Namespace MD.Common
    ''' <summary>
    ''' Helpers shared by the forms and the option editors.
    ''' </summary>
    Public Module CommonFunctions

        ''' <summary>
        ''' Scales the shapes of a ShapeContainer as Control.ScaleControl scales controls, and the
        ''' border width by the smaller factor. Shapes are not controls, so a form's own scaling
        ''' leaves them alone. A form passes only its size as specified (its own location is not
        ''' scaled), yet the form does move its child controls; so a shape's x follows whenever x or
        ''' width is specified, and its y whenever y or height is.
        ''' </summary>
        Public Sub ScaleShapes(ByVal Container As Microsoft.VisualBasic.PowerPacks.ShapeContainer, ByVal Factor As SizeF, ByVal Specified As BoundsSpecified)
            If Container Is Nothing Then Exit Sub

            For Each oShape As Microsoft.VisualBasic.PowerPacks.Shape In Container.Shapes
                Dim oLocation As Point = oShape.Location
                Dim oSize As Size = oShape.Size
                If (Specified And (BoundsSpecified.X Or BoundsSpecified.Width)) <> 0 Then
                    oLocation.X = CInt(Math.Round(oLocation.X * Factor.Width))
                    oSize.Width = CInt(Math.Round(oSize.Width * Factor.Width))
                End If
                If (Specified And (BoundsSpecified.Y Or BoundsSpecified.Height)) <> 0 Then
                    oLocation.Y = CInt(Math.Round(oLocation.Y * Factor.Height))
                    oSize.Height = CInt(Math.Round(oSize.Height * Factor.Height))
                End If
                oShape.Location = oLocation
                oShape.Size = oSize
                oShape.BorderWidth = CInt(Math.Round(oShape.BorderWidth * Math.Min(Factor.Width, Factor.Height)))
            Next
        End Sub

        ''' <summary>
        ''' Loads a picture without keeping its file open. No file, or one that is not a picture,
        ''' gives no picture.
        ''' </summary>
        Public Function LoadPicture(ByVal PictureFile As String) As Image
            If Not IO.File.Exists(PictureFile) Then Return Nothing
            Try
                Using oFile As New IO.FileStream(PictureFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    Dim oCopy As New IO.MemoryStream
                    oFile.CopyTo(oCopy)
                    oCopy.Position = 0
                    Return Image.FromStream(oCopy)
                End Using
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function

    End Module
End Namespace
