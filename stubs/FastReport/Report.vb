' Stand-in for FastReport .NET (FastReport.Report), which can't be had here.
'
' It has only the members the program calls: RegisterData(DataSet), Load(path), AutoFillDataSet,
' Show() and Design()/Design(modal). It is not FastReport. Show() reads the bands and text objects
' of a .frx file, fills their [Table.Column] expressions from the registered tables and shows
' the result as monospaced plain text in a preview window. The designer is a plain stand-in: a
' window that lists the loaded file and the registered tables with their columns.
'
' How the .frx is laid out as text: every ReportPage's bands are printed in file order. A DataBand
' whose DataSource names a registered table is printed once for each row of that table (with its
' DataHeaderBand/DataFooterBand children before and after the rows), and not at all when that
' table is not registered; every other band is printed once. A text object goes to the character
' cell at Left / 9.45 px and the line at Top / 18.9 px of its band (0.25 cm by 0.5 cm), clipped to
' its Width and Height, aligned by HorzAlign.
' Outside its own DataBand, [Table.Column] takes the table's first row.

''' <summary>Stand-in for FastReport's report object (see the comment at the top of this file).</summary>
Public Class Report
    Private Const CharWidth As Double = 9.45
    Private Const LineHeight As Double = 18.9
    Private Shared ReadOnly Expression As New Regex("\[([^\[\]]+)\]")

    Private ReadOnly tables As New Dictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)
    Private document As XmlDocument
    Private loadedFile As String = ""

    ''' <summary>Kept for callers; the data is always read from the registered tables.</summary>
    Public Property AutoFillDataSet As Boolean = True

    ''' <summary>Registers every table of the set under its TableName (Fill names them "Table",
    ''' "Table1", ...). Registering again under the same name replaces the table.</summary>
    Public Sub RegisterData(data As DataSet)
        For Each table As DataTable In data.Tables
            tables(table.TableName) = table
        Next
    End Sub

    ''' <summary>Loads a .frx file. When the path does not exist (the program names
    ''' c:\data\raporlar\NAME.frx), raporlar\NAME.frx beside the program is used.</summary>
    Public Sub Load(fileName As String)
        Dim name = fileName.Split("\"c, "/"c).Last()
        Dim found = fileName
        If Not File.Exists(found) Then
            found = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "raporlar", name)
        End If
        If Not File.Exists(found) Then
            Throw New FileNotFoundException("Rapor dosyası bulunamadı: " & fileName, fileName)
        End If
        Dim loaded As New XmlDocument()
        loaded.Load(found)
        document = loaded
        loadedFile = name
    End Sub

    ''' <summary>Fills the report and shows it in a non-modal preview window named
    ''' "FastReportPreview", whose text box holds the filled text.</summary>
    Public Sub Show()
        NewWindow("FastReportPreview", ReportName(), Render()).Show()
    End Sub

    ''' <summary>Opens the designer stand-in modally.</summary>
    Public Sub Design()
        Design(True)
    End Sub

    ''' <summary>Opens a window named "FastReportDesigner" that lists the loaded file and the
    ''' registered tables with their columns; modal (ShowDialog) when asked, otherwise Show.</summary>
    Public Sub Design(modal As Boolean)
        Dim text As New StringBuilder()
        text.Append("Rapor dosyası: ").Append(If(loadedFile = "", "(yüklenmedi)", loadedFile)).Append(vbCrLf)
        text.Append("Veri kaynakları:").Append(vbCrLf)
        For Each table In tables.Values
            text.Append(vbCrLf).Append(table.TableName).Append(" (").Append(table.Rows.Count).Append(" satır)").Append(vbCrLf)
            For Each column As DataColumn In table.Columns
                text.Append("    [").Append(table.TableName).Append(".").Append(column.ColumnName).Append("]  ")
                text.Append(column.DataType.Name).Append(vbCrLf)
            Next
        Next
        Dim window = NewWindow("FastReportDesigner", "Tasarım - " & ReportName(), text.ToString())
        If modal Then
            window.ShowDialog()
            window.Dispose()
        Else
            window.Show()
        End If
    End Sub

    Private Function ReportName() As String
        Return If(loadedFile = "", "Rapor", Path.GetFileNameWithoutExtension(loadedFile))
    End Function

    Private Function Render() As String
        Dim output As New List(Of String)
        If document Is Nothing Then Return ""
        For Each page In Children(document.DocumentElement, "ReportPage")
            For Each band In Children(page, "").Where(Function(e) e.Name.EndsWith("Band", StringComparison.Ordinal))
                Dim table As DataTable = Nothing
                If band.Name <> "DataBand" OrElse band.GetAttribute("DataSource") = "" Then
                    RenderBand(band, Nothing, output)
                ElseIf tables.TryGetValue(band.GetAttribute("DataSource"), table) Then
                    For Each header In Children(band, "DataHeaderBand")
                        RenderBand(header, Nothing, output)
                    Next
                    For Each row As DataRow In table.Rows
                        RenderBand(band, row, output)
                    Next
                    For Each footer In Children(band, "DataFooterBand")
                        RenderBand(footer, Nothing, output)
                    Next
                End If
            Next
        Next
        Return String.Join(vbCrLf, output)
    End Function

    Private Shared Function Children(parent As XmlElement, name As String) As IEnumerable(Of XmlElement)
        Return parent.ChildNodes.OfType(Of XmlElement)().Where(Function(e) name = "" OrElse e.Name = name)
    End Function

    Private Sub RenderBand(band As XmlElement, row As DataRow, output As List(Of String))
        Dim lines As New List(Of StringBuilder)
        For Each item In Children(band, "TextObject")
            Dim width = Math.Max(1, Cells(item, "Width", CharWidth))
            Dim height = Math.Max(1, Cells(item, "Height", LineHeight))
            Dim left = Cells(item, "Left", CharWidth)
            Dim top = Cells(item, "Top", LineHeight)
            For Each part In Wrap(Fill(item.GetAttribute("Text"), row), width).Take(height)
                Put(lines, top, left, Align(part, width, item.GetAttribute("HorzAlign")))
                top += 1
            Next
        Next
        Dim count = Math.Max(lines.Count, Cells(band, "Height", LineHeight))
        For i = 0 To count - 1
            output.Add(If(i < lines.Count, lines(i).ToString().TrimEnd(), ""))
        Next
    End Sub

    Private Shared Function Cells(item As XmlElement, attribute As String, size As Double) As Integer
        Dim value As Double
        Double.TryParse(item.GetAttribute(attribute), NumberStyles.Float, CultureInfo.InvariantCulture, value)
        Return Math.Max(0, CInt(Math.Round(value / size)))
    End Function

    Private Shared Sub Put(lines As List(Of StringBuilder), top As Integer, left As Integer, text As String)
        While lines.Count <= top
            lines.Add(New StringBuilder())
        End While
        Dim line = lines(top)
        If line.Length < left + text.Length Then line.Append(" "c, left + text.Length - line.Length)
        For i = 0 To text.Length - 1
            line(left + i) = text(i)
        Next
    End Sub

    Private Shared Function Align(text As String, width As Integer, alignment As String) As String
        Select Case alignment
            Case "Right" : Return text.PadLeft(width)
            Case "Center" : Return text.PadLeft((width + text.Length) \ 2)
            Case Else : Return text
        End Select
    End Function

    ''' <summary>Splits the text at its line breaks and wraps each line at spaces to the width.</summary>
    Private Shared Iterator Function Wrap(text As String, width As Integer) As IEnumerable(Of String)
        For Each source In text.Replace(vbCrLf, vbLf).Split(ChrW(10))
            Dim rest = source.TrimEnd()
            Do
                If rest.Length <= width Then
                    Yield rest
                    Exit Do
                End If
                Dim cut = rest.LastIndexOf(" "c, width)
                If cut <= 0 Then cut = width
                Yield rest.Substring(0, cut).TrimEnd()
                rest = rest.Substring(cut).TrimStart()
            Loop While rest.Length > 0
        Next
    End Function

    ''' <summary>Replaces each [Table.Column] with the value; an expression that names no
    ''' registered table and column is left as it is.</summary>
    Private Function Fill(text As String, row As DataRow) As String
        Return Expression.Replace(text, Function(m) Evaluate(m.Groups(1).Value, row, m.Value))
    End Function

    Private Function Evaluate(expressionText As String, row As DataRow, original As String) As String
        Dim dot = expressionText.IndexOf("."c)
        If dot <= 0 Then Return original
        Dim table As DataTable = Nothing
        Dim columnName = expressionText.Substring(dot + 1).Trim()
        If Not tables.TryGetValue(expressionText.Substring(0, dot).Trim(), table) OrElse
           Not table.Columns.Contains(columnName) Then Return original
        Dim source = If(row IsNot Nothing AndAlso row.Table Is table, row,
                        If(table.Rows.Count > 0, table.Rows(0), Nothing))
        Return If(source Is Nothing, "", FormatValue(source(columnName)))
    End Function

    Private Shared Function FormatValue(value As Object) As String
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
        If TypeOf value Is Date Then
            Dim day = DirectCast(value, Date)
            Return If(day.TimeOfDay = TimeSpan.Zero, day.ToShortDateString(), day.ToString())
        End If
        If TypeOf value Is TimeSpan Then Return DirectCast(value, TimeSpan).ToString("hh\:mm\:ss")
        If TypeOf value Is Decimal OrElse TypeOf value Is Double OrElse TypeOf value Is Single Then
            Return DirectCast(value, IFormattable).ToString("N2", CultureInfo.CurrentCulture)
        End If
        Return value.ToString()
    End Function

    Private Shared Function NewWindow(name As String, caption As String, text As String) As Form
        Dim box As New TextBox With {
            .Name = "txtRapor", .Multiline = True, .ReadOnly = True, .WordWrap = False,
            .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill,
            .Font = New Font(FontFamily.GenericMonospace, 10.0F), .Text = text}
        Dim window As New Form With {
            .Name = name, .Text = caption, .Width = 900, .Height = 650,
            .StartPosition = FormStartPosition.CenterScreen}
        window.Controls.Add(box)
        AddHandler window.Shown, Sub() box.Select(0, 0)
        Return window
    End Function
End Class
