' Configures a WinForms DataGridView as a read-only list with single whole-row selection,
' alternating row colour and a 10-point font, then empties its rows and columns so the caller
' defines columns afterwards. Any exception is reported through messaging.UtlErr with the method
' name instead of being thrown.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Sets up a DataGridView as a read-only list: whole-row selection, no added or deleted rows,
''' columns defined by the caller afterwards.
''' </summary>
Public Class BasDataGridUtils

    Public Shared Sub initReadOnlyDataViewGrid(ByVal pGrd As DataGridView, Optional ByVal pscroll As Boolean = False)
        Try
            pGrd.ReadOnly = True
            ' With this off, binding a data source adds no columns, so the caller's columns are
            ' the only ones shown.
            pGrd.AutoGenerateColumns = False
            pGrd.AllowUserToAddRows = False
            pGrd.AllowUserToDeleteRows = False
            pGrd.AllowUserToOrderColumns = False
            pGrd.AllowUserToResizeColumns = True
            pGrd.AllowUserToResizeRows = False
            pGrd.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            pGrd.RowHeadersVisible = False
            pGrd.BorderStyle = BorderStyle.Fixed3D
            pGrd.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
            pGrd.AlternatingRowsDefaultCellStyle.BackColor = Color.Aquamarine
            pGrd.MultiSelect = False
            pGrd.EnableHeadersVisualStyles = False
            ' Prevent colour change on header with focus
            pGrd.ColumnHeadersDefaultCellStyle.SelectionBackColor = pGrd.ColumnHeadersDefaultCellStyle.BackColor
            pGrd.ColumnHeadersDefaultCellStyle.SelectionForeColor = pGrd.ColumnHeadersDefaultCellStyle.ForeColor

            ' Without pscroll the grid has no scroll bars, so rows beyond its height cannot be
            ' scrolled to.
            If Not pscroll Then
                pGrd.ScrollBars = ScrollBars.None
            Else
                pGrd.ScrollBars = ScrollBars.Vertical
            End If

            pGrd.Rows.Clear()
            ' Each call discards columns defined earlier, so columns must be added after this
            ' call.
            pGrd.Columns.Clear()

            ' The size is fixed at 10 points, while the font family stays that of the grid's
            ' current default cell font.
            Dim newFont As New Font(pGrd.DefaultCellStyle.Font.FontFamily, 10.0!, FontStyle.Regular)
            pGrd.DefaultCellStyle.Font = newFont
            pGrd.RowHeadersDefaultCellStyle.Font = newFont
            pGrd.RowsDefaultCellStyle.Font = newFont
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

End Class
