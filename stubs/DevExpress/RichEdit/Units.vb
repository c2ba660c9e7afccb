' Stand-in for DevExpress Office Utils: unit conversions (a document unit is 1/300 inch).
Namespace DevExpress.Office.Utils

    Public NotInheritable Class Units
        Private Sub New()
        End Sub

        Public Shared Function DocumentsToPixels(ByVal value As Integer, ByVal dpi As Single) As Integer
            Return CInt(Math.Round(value * dpi / 300.0))
        End Function

        Public Shared Function PointsToDocumentsF(ByVal value As Single) As Single
            Return value * 300.0F / 72.0F
        End Function
    End Class

End Namespace
