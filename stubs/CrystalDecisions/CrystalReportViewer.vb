' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports viewer).
' It shows the report's parameter values in a label and the rows of the first table of the
' report's data source in a grid. Its ToolBar holds, in order: Export, Close, Refresh,
' Group Tree, Search, Print, Print... (buttons 5 and 6 print; with no printer installed they
' print nothing).
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _toolBar As New ToolBar
        Private ReadOnly _parameters As New Label
        Private ReadOnly _grid As New DataGridView
        Private _reportSource As Object
        Private _printRow As Integer

        Public Sub New()
            For Each text As String In {"Export", "Close", "Refresh", "Group Tree", "Search", "Print", "Print..."}
                _toolBar.Buttons.Add(New ToolBarButton(text))
            Next
            _toolBar.TextAlign = ToolBarTextAlign.Right
            _toolBar.Appearance = ToolBarAppearance.Flat
            AddHandler _toolBar.ButtonClick, AddressOf ToolBar_ButtonClick
            _parameters.Dock = DockStyle.Top
            _parameters.AutoSize = True
            _parameters.Padding = New Padding(4)
            _grid.Dock = DockStyle.Fill
            _grid.ReadOnly = True
            _grid.AllowUserToAddRows = False
            _grid.AllowUserToDeleteRows = False
            Controls.Add(_grid)
            Controls.Add(_parameters)
            Controls.Add(_toolBar)
        End Sub

        ''' <summary>
        ''' Both are only stored and never read here, whereas the Crystal Reports viewer shows or
        ''' hides its group tree panel from DisplayGroupTree.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean

        Public Property ShowExportButton As Boolean
            Get
                Return _toolBar.Buttons(0).Visible
            End Get
            Set(ByVal value As Boolean)
                _toolBar.Buttons(0).Visible = value
            End Set
        End Property

        Public Property ShowCloseButton As Boolean
            Get
                Return _toolBar.Buttons(1).Visible
            End Get
            Set(ByVal value As Boolean)
                _toolBar.Buttons(1).Visible = value
            End Set
        End Property

        Public Property ShowRefreshButton As Boolean
            Get
                Return _toolBar.Buttons(2).Visible
            End Get
            Set(ByVal value As Boolean)
                _toolBar.Buttons(2).Visible = value
            End Set
        End Property

        Public Property ShowGroupTreeButton As Boolean
            Get
                Return _toolBar.Buttons(3).Visible
            End Get
            Set(ByVal value As Boolean)
                _toolBar.Buttons(3).Visible = value
            End Set
        End Property

        Public Property ShowTextSearchButton As Boolean
            Get
                Return _toolBar.Buttons(4).Visible
            End Get
            Set(ByVal value As Boolean)
                _toolBar.Buttons(4).Visible = value
            End Set
        End Property

        Public Property ReportSource As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                RefreshReport()
            End Set
        End Property

        ''' <summary>
        ''' Instead of rendering the report's pages as Crystal Reports does, this lists the
        ''' parameter values in the label and binds the first table of the data source to the grid.
        ''' </summary>
        Public Sub RefreshReport()
            Dim report As ReportDocument = TryCast(_reportSource, ReportDocument)
            Dim text As New System.Text.StringBuilder
            If report IsNot Nothing Then
                For Each field As ParameterFieldDefinition In report.DataDefinition.ParameterFields.Items
                    text.Append(field.Name).Append(": ")
                    For Each v As CrystalDecisions.Shared.ParameterDiscreteValue In field.CurrentValues
                        text.Append(v.Value).Append(" ")
                    Next
                    text.Append("   ")
                Next
            End If
            _parameters.Text = text.ToString().Trim()
            If report IsNot Nothing AndAlso report.DataSource IsNot Nothing AndAlso report.DataSource.Tables.Count > 0 Then
                _grid.DataSource = report.DataSource.Tables(0)
            Else
                _grid.DataSource = Nothing
            End If
        End Sub

        Private Sub ToolBar_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
            ' Export, Group Tree and Search clicks do nothing here, whereas the Crystal Reports
            ' viewer exports the report, toggles the group tree or searches the report.
            Select Case _toolBar.Buttons.IndexOf(e.Button)
                Case 1
                    _parameters.Text = ""
                    _grid.DataSource = Nothing
                Case 2
                    RefreshReport()
                Case 5, 6
                    If PrinterSettings.InstalledPrinters.Count = 0 Then Exit Sub
                    Using doc As New PrintDocument
                        AddHandler doc.PrintPage, AddressOf PrintPage
                        _printRow = 0
                        If _toolBar.Buttons.IndexOf(e.Button) = 6 Then
                            Using dlg As New PrintDialog
                                dlg.Document = doc
                                If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                            End Using
                        End If
                        doc.Print()
                    End Using
            End Select
        End Sub

        ' Prints the parameter line, then the grid's rows as tab-separated text.
        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim y As Single = e.MarginBounds.Top
            Dim h As Single = Font.GetHeight(e.Graphics)
            If _printRow = 0 Then
                e.Graphics.DrawString(_parameters.Text, Font, Brushes.Black, e.MarginBounds.Left, y)
                y += 2 * h
            End If
            Do While _printRow < _grid.Rows.Count AndAlso y + h <= e.MarginBounds.Bottom
                Dim cells As IEnumerable(Of String) = _grid.Rows(_printRow).Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value))
                e.Graphics.DrawString(String.Join(vbTab, cells), Font, Brushes.Black, e.MarginBounds.Left, y)
                y += h
                _printRow += 1
            Loop
            e.HasMorePages = _printRow < _grid.Rows.Count
        End Sub

    End Class

End Namespace
