' Stand-in for the third-party percentage column used by the Config forms (RS232Volume and
' OtherSoundVolume). Each cell holds a Double from 0 to 1 and is painted as a bar with its
' percentage. The form code sets the values itself (loading, mouse press and drag); the column only
' shows them. Other values the code may store (an empty string when saving) are painted as 0 %.
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace DataGridViewPercentageColumn

    Public Class DataGridViewPercentageColumn
        Inherits DataGridViewColumn

        Public Sub New()
            MyBase.New(New DataGridViewPercentageCell())
        End Sub
    End Class

    Public Class DataGridViewPercentageCell
        Inherits DataGridViewTextBoxCell

        Public Overrides ReadOnly Property ValueType As Type
            Get
                Return GetType(Double)
            End Get
        End Property

        ' The cell value as a fraction from 0 to 1; values that are not numbers count as 0.
        Private Shared Function Fraction(value As Object) As Double
            Dim d As Double
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return 0
            If TypeOf value Is String Then
                If Not Double.TryParse(CStr(value), NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return 0
            Else
                Try
                    d = Convert.ToDouble(value, CultureInfo.CurrentCulture)
                Catch ex As Exception
                    Return 0
                End Try
            End If
            If Double.IsNaN(d) OrElse d < 0 Then Return 0
            If d > 1 Then Return 1
            Return d
        End Function

        Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer,
                                      cellState As DataGridViewElementStates, value As Object, formattedValue As Object,
                                      errorText As String, cellStyle As DataGridViewCellStyle,
                                      advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
            ' Background and border as a normal cell, without its text.
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle,
                         advancedBorderStyle, paintParts And Not (DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.ErrorIcon))
            If (paintParts And DataGridViewPaintParts.ContentForeground) = 0 Then Exit Sub

            Dim f As Double = Fraction(value)
            Dim inner As New Rectangle(cellBounds.X + 2, cellBounds.Y + 2, Math.Max(0, cellBounds.Width - 5), Math.Max(0, cellBounds.Height - 5))
            Dim bar As New Rectangle(inner.X, inner.Y, CInt(Math.Round(inner.Width * f)), inner.Height)
            If bar.Width > 0 Then
                graphics.FillRectangle(Brushes.LimeGreen, bar)
            End If
            graphics.DrawRectangle(Pens.Gray, inner)

            Dim font As Font = If(cellStyle.Font, DataGridView.Font)
            TextRenderer.DrawText(graphics, CInt(Math.Round(f * 100)).ToString() & " %", font, inner, cellStyle.ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
        End Sub
    End Class

End Namespace
