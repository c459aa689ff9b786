' STAND-IN for the Report Viewer control (Microsoft.Reporting.WinForms), which no registry serves.
' It is not a report renderer: RefreshReport reads the embedded report definition, finds its
' table and shows the header texts and one row for each row of the data source that the table
' names, each cell taken from the table's field expressions (=Fields!name.Value). Only the members
' that the program calls are here.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

''' <summary>
''' RefreshReport clears and rebuilds the grid on each call, and any exception puts its text in a
''' label in place of the grid.
''' </summary>
Public Enum DisplayMode
    Normal
    PrintLayout
End Enum

Public Enum ZoomMode
    FullPage
    PageWidth
    Percent
End Enum

Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object
End Class

Public Class LocalReport
    Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    Public Property ReportEmbeddedResource As String
End Class

Public Class ReportViewer
    Inherits UserControl

    Public ReadOnly Property LocalReport As New LocalReport
    ''' <summary>
    ''' Stored but never read, so it has no effect here, unlike the real control, which zooms the
    ''' report.
    ''' </summary>
    Public Property ZoomMode As ZoomMode
    Private Mode As DisplayMode
    Private ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False}
    Private ReadOnly Message As New Label With {.Dock = DockStyle.Fill, .Visible = False}

    Public Sub New()
        Controls.Add(Grid)
        Controls.Add(Message)
    End Sub

    ''' <summary>
    ''' Only stores the mode, which nothing reads; the real control switches to print layout view.
    ''' </summary>
    Public Sub SetDisplayMode(ByVal Mode As DisplayMode)
        Me.Mode = Mode
    End Sub

    Public Sub RefreshReport()
        Grid.Columns.Clear()
        Try
            Dim Table = ReadDefinition().Descendants().First(Function(E) E.Name.LocalName = "Tablix")
            Dim Rows = Table.Descendants().Where(Function(E) E.Name.LocalName = "TablixRow").Select(
                Function(R) R.Descendants().Where(Function(E) E.Name.LocalName = "Value").Select(Function(V) V.Value).ToList()).ToList()
            Dim Detail = Rows.FirstOrDefault(Function(R) R.Any(Function(V) V.StartsWith("=")))
            Dim Headers = Rows.FirstOrDefault(Function(R) R IsNot Detail)
            For I = 0 To If(Detail, Headers).Count - 1
                Grid.Columns.Add("c" & I, If(Headers Is Nothing, "", Headers(I)))
            Next
            If Detail IsNot Nothing Then
                Dim SetName = Table.Elements().First(Function(E) E.Name.LocalName = "DataSetName").Value
                Dim Source = LocalReport.DataSources.FirstOrDefault(Function(D) D.Name = SetName)
                If Source Is Nothing Then Throw New Exception("A data source instance has not been supplied for the data source '" & SetName & "'.")
                Dim Items As IEnumerable = If(TypeOf Source.Value Is IListSource, CType(Source.Value, IListSource).GetList(), CType(Source.Value, IEnumerable))
                For Each Item In Items
                    Grid.Rows.Add(Detail.Select(Function(V) CellText(Item, V)).ToArray())
                Next
            End If
            Grid.Visible = True
            Message.Visible = False
        Catch ex As Exception
            Message.Text = ex.Message
            Message.Visible = True
            Grid.Visible = False
        End Try
    End Sub

    Private Function ReadDefinition() As XDocument
        Dim Name = LocalReport.ReportEmbeddedResource
        For Each Asm In AppDomain.CurrentDomain.GetAssemblies().Where(Function(A) Not A.IsDynamic)
            Dim Stream = Asm.GetManifestResourceStream(Name)
            If Stream IsNot Nothing Then
                Using Stream
                    Return XDocument.Load(Stream)
                End Using
            End If
        Next
        Throw New Exception("The report definition '" & Name & "' could not be found in the resources of the loaded assemblies.")
    End Function

    Private Shared Function CellText(ByVal Item As Object, ByVal Expression As String) As Object
        Dim Field = Regex.Match(Expression, "^=Fields!(\w+)\.Value$")
        If Not Field.Success Then Return Expression
        Return TypeDescriptor.GetProperties(Item)(Field.Groups(1).Value).GetValue(Item)
    End Function
End Class
