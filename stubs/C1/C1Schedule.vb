' Stand-in for ComponentOne's C1.Win.C1Schedule.C1TableView: a DataGridView that keeps the table
' settings it is given. The program creates one and never shows it.
Imports System.Windows.Forms

Namespace C1.Win.C1Schedule

    Public Class C1TableView
        Inherits DataGridView

        Public Property AllowFiltering As Boolean
        Public Property EditOptions As C1.Win.C1FlexGrid.EditFlags
        Public Property FieldsXml As String
        Public Property NullEmptyString As String
        Public Property ShowThemedHeaders As C1.Win.C1FlexGrid.ShowThemedHeadersEnum
    End Class

End Namespace
