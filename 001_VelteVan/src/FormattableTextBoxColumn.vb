Imports System
Imports System.Drawing
Imports System.Windows.Forms

Public Class FormattableTextBoxColumn
Inherits DataGridTextBoxColumn
   Public Event SetCellFormat As FormatCellEventHandler

   ''' <summary>
   ''' Raises SetCellFormat for each painted cell. Handlers may supply brushes and a font, and may
   ''' turn off base drawing.
   ''' </summary>
   Protected Overrides Sub Paint(g As Graphics, bounds As Rectangle, _
               source As CurrencyManager, rowNum As Integer,  _
               backBrush As Brush, foreBrush As Brush, alignToRight As Boolean)
      Dim useBaseClassDrawing As Boolean
      Dim e As DataGridFormatCellEventArgs = Nothing
      ' don't change IndexOf below to GridColumnStyles.IndexOf
      ' as it causes a stack overflow  
      Dim colNum As Integer = Me.DataGridTableStyle.GridColumnStyles.IndexOf(Me)

      e = New DataGridFormatCellEventArgs(rowNum, colNum, (GetColumnValueAtRow(source, rowNum)))

      ' fire a cell format event
      RaiseEvent SetCellFormat(Me, e)

      ' set the paint flag
      useBaseClassDrawing = True

      ' get the backbrush to paint with
      If e.BackBrush IsNot Nothing Then
            backBrush = e.BackBrush
      End If
      ' get the forebrush to paint with
      If e.ForeBrush IsNot Nothing Then
         foreBrush = e.ForeBrush
      End If
     
      ' Now we undertake the painting process. We'll handle the painting
      ' of the cell if we have a valid text font. Otherwise we'll just
      ' allow the base class to paint the cell.      
      If e.TextFont IsNot Nothing Then
        ' Start painting by coloring the background of the cell bounds.
            g.FillRectangle(backBrush, bounds)

            Try
                Dim fontWidth As Integer
                Dim numChars, i As Integer
                Dim theText As String

                ' need char width so we know how many characters will fit in
                ' the control
                fontWidth = Microsoft.VisualBasic.Fix(Math.Ceiling(g.MeasureString("c", e.TextFont, 20, StringFormat.GenericTypographic).Width))

                ' A Nothing value throws here, and the outer Catch leaves only the filled
                ' background.
                theText = GetColumnValueAtRow(source, rowNum).ToString()

                ' Width of "c" limits the character count. With bounds 100 and fontWidth 7, 14.29
                ' is rounded to 14 characters.
                numChars = Math.Min(theText.Length, bounds.Width / fontWidth)

                ' go ahead and draw the text  
                Try
                    g.DrawString(theText.Substring(0, numChars), e.TextFont, foreBrush, bounds.X, bounds.Y + 2)
                Catch ex As Exception
                    System.Console.WriteLine(ex.Message.ToString())
                End Try
            Catch
                ' Font wasn't instantiated, we have an empty format, fall through
            End Try

            ' don't use the base class drawing
            useBaseClassDrawing = False
        End If


        ' Test if you should use base class painting.
        ' Let the base draw the contents of the cell.
        If Not e.UseBaseClassDrawing Then useBaseClassDrawing = False
        ' Base painting runs only when no TextFont was supplied and the handler left
        ' UseBaseClassDrawing true.
        If useBaseClassDrawing Then MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)

        ' Dispose stuff.
        If Not (e Is Nothing) Then
            ' Handlers set these flags only for objects they create for this cell. Shared brushes
            ' or fonts would be disposed after one paint.
            If e.BackBrushDispose Then
                e.BackBrush.Dispose()
            End If
            If e.ForeBrushDispose Then
                e.ForeBrush.Dispose()
            End If
            If e.TextFontDispose Then
                e.TextFont.Dispose()
            End If
        End If

    End Sub
End Class
