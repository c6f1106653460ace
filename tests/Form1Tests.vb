''' <summary>
''' Drives Form1 end to end through the Gui helpers. Each test builds a fresh window on its own
''' thread, clicks its buttons, and answers each file dialog, sheet list and message box in the
''' order they open. Input files come from the data folder beside the test binaries, and output goes
''' to GUID-named temp paths. After each step the tests check the window's state: btnOutput and then
''' btnProcess turn on as input and output are chosen. The last step checks the KML text written.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' These are the six field combos. The process test pairs them by index with Street, City,
    ''' State, Zip, ID and Country, so the label combo gets ID.
    ''' </summary>
    Private Shared ReadOnly Combos() As String = {"cboStreet", "cboCity", "cboState", "cboZip", "cboLabel", "cboCountry"}

    <Fact>
    Public Sub StartOpensKmlGeocodeWithOutputAndProcessDisabled()
        ' The values start opposite to the expected ones, so the asserts fail if the timer never
        ' fires.
        Dim title As String = Nothing, outputEnabled As Boolean = True, processEnabled As Boolean = True
        OnUiThread(Sub()
                       ' The timer is started before the entry point, so it ticks inside the
                       ' program's message loop. It reads the first open form and closes it, which
                       ' lets Invoke return.
                       Dim timer As New Timer With {.Interval = 100}
                       AddHandler timer.Tick, Sub()
                                                  timer.Stop()
                                                  Dim form As Form = Application.OpenForms(0)
                                                  title = form.Text
                                                  outputEnabled = Find(Of Button)(form, "btnOutput").Enabled
                                                  processEnabled = Find(Of Button)(form, "btnProcess").Enabled
                                                  form.Close()
                                              End Sub
                       timer.Start()
                       ' Passing Nothing for the arguments fits a Sub Main that takes no
                       ' parameters.
                       GetType(xml2kml.Form1).Assembly.EntryPoint.Invoke(Nothing, Nothing)
                   End Sub)
        Assert.Equal("KML Geocode", title)
        Assert.False(outputEnabled)
        Assert.False(processEnabled)
    End Sub

    ' The grid shows rowCount rows, and every field combo holds "None" and then the columns.
    Private Shared Sub AssertTableShown(ByVal form As Form, ByVal rowCount As Integer, ByVal ParamArray columns() As String)
        Assert.Equal(rowCount, Find(Of DataGridView)(form, "DataGridView1").Rows.Count)
        For Each combo In Combos
            ' Items are compared in order, so None must come first and the columns must follow in
            ' the table's column order.
            Assert.Equal({"None"}.Concat(columns), Find(Of ComboBox)(form, combo).Items.Cast(Of String))
        Next
    End Sub

    <Fact>
    Public Sub SelectXmlInputShowsSecondTableAndFillsCombos()
        WithForm1(Sub(form)
                      ' The selected table has two rows, and its first cell keeps the ampersand
                      ' unescaped in the grid.
                      Click(form, "btnInput", ChooseFile(TestData("addresses.xml")))
                      AssertTableShown(form, 2, "ID", "Street", "City", "State", "Zip", "Country")
                      Assert.Equal("Smith & Sons", Find(Of DataGridView)(form, "DataGridView1").Item(0, 0).Value)
                      Assert.True(Find(Of Button)(form, "btnOutput").Enabled)
                      Assert.True(Find(Of DataGridView)(form, "DataGridView1").Enabled)
                      Assert.True(Find(Of GroupBox)(form, "GroupBox1").Enabled)
                      ' After a load, btnInput is expected off while the output button, grid and
                      ' field group turn on.
                      Assert.False(Find(Of Button)(form, "btnInput").Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SelectXlsInputWithOneSheetShowsItsRows()
        WithForm1(Sub(form)
                      Click(form, "btnInput", ChooseFile(TestData("addresses.xls")))
                      ' The sheet has no Country column, unlike the XML table.
                      AssertTableShown(form, 2, "ID", "Street", "City", "State", "Zip")
                      ' Item(2, 1) is column 2, City, of row 1, the second address.
                      Assert.Equal("Peoria", Find(Of DataGridView)(form, "DataGridView1").Item(2, 1).Value)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SelectXlsInputWithSeveralSheetsLoadsTheOneChosen()
        WithForm1(Sub(form)
                      ' With two sheets a list window opens, naming each sheet with a trailing $
                      ' as the OleDb stub's GetSchema does.
                      Click(form, "btnInput", ChooseFile(TestData("two-sheets.xls")),
                            Sub(chooser)
                                Dim sheets = Find(Of ListBox)(chooser, "lstTables")
                                Assert.Equal({"First$", "Second$"}, sheets.Items.Cast(Of String))
                                ' Index 1 picks Second$, which has three rows and the columns Name
                                ' and City.
                                sheets.SelectedIndex = 1
                                chooser.AcceptButton.PerformClick()
                            End Sub)
                      AssertTableShown(form, 3, "Name", "City")
                      Assert.Equal("Joliet", Find(Of DataGridView)(form, "DataGridView1").Item(1, 1).Value)
                  End Sub)
    End Sub

    ''' <summary>
    ''' A typed "out" gains ".kml", while "out.KML" is kept as is, so the extension check ignores
    ''' case.
    ''' </summary>
    <Theory>
    <InlineData("out", "out.kml")>
    <InlineData("out.KML", "out.KML")>
    Public Sub SetOutputAddsKmlUnlessPresentAndEnablesProcess(ByVal typed As String, ByVal expected As String)
        Dim folder As String = NewOutputPath()
        WithForm1(Sub(form)
                      Click(form, "btnInput", ChooseFile(TestData("addresses.xml")))
                      Click(form, "btnOutput", ChooseFile(IO.Path.Combine(folder, typed)))
                      Assert.Equal(IO.Path.Combine(folder, expected), Find(Of TextBox)(form, "txtOutput").Text)
                      Assert.True(Find(Of Button)(form, "btnProcess").Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ProcessWritesOnePlacemarkPerRowAndEnds()
        ' Adding .kml here leaves the name unchanged by the program, so the test knows the exact
        ' file to read.
        Dim output As String = NewOutputPath() + ".kml"
        Dim closed As Boolean
        WithForm1(Sub(form)
                      Click(form, "btnInput", ChooseFile(TestData("addresses.xml")))
                      Click(form, "btnOutput", ChooseFile(output))
                      For i = 0 To Combos.Length - 1
                          Find(Of ComboBox)(form, Combos(i)).SelectedItem = {"Street", "City", "State", "Zip", "ID", "Country"}(i)
                      Next
                      ' The count of 2 matches the two table rows, and the form is then expected
                      ' to close.
                      Click(form, "btnProcess", ExpectMessage("Finished writing 2 cases"))
                      closed = Not form.Visible
                  End Sub)
        Assert.True(closed)
        Dim kml As String = IO.File.ReadAllText(output)
        ' Splitting on the tag gives one more piece than there are tags, so 3 pieces mean 2
        ' placemarks.
        Assert.Equal(2, kml.Split({"<Placemark>"}, StringSplitOptions.None).Length - 1)
        Assert.Contains("<name>Smith &amp; Sons</name>", kml)
        ' The first address has two spaces before the city and the second has one, and both are
        ' pinned exactly.
        Assert.Contains("<address>12 Main St  Springfield, IL 62701 USA</address>", kml)
        Assert.Contains("<address>5 Oak Ave Peoria, IL 61602 USA</address>", kml)
        ' The description lists every column of the row as a bold name, its value and an hr tag,
        ' in column order, wrapped in CDATA.
        Assert.Contains("<![CDATA[<b>ID</b> Jones<hr><b>Street</b> 5 Oak Ave<hr><b>City</b> Peoria<hr><b>State</b> IL<hr><b>Zip</b> 61602<hr><b>Country</b> USA<hr>]]>", kml)
    End Sub

    <Fact>
    Public Sub ProcessWithCityStateAndZipAllNoneWritesNothing()
        Dim output As String = NewOutputPath() + ".kml"
        WithForm1(Sub(form)
                      Click(form, "btnInput", ChooseFile(TestData("addresses.xml")))
                      Click(form, "btnOutput", ChooseFile(output))
                      ' With city, state and zip all left at None, the program shows this message
                      ' and keeps the window open.
                      Click(form, "btnProcess", ExpectMessage("At least one of the following fields must not be None:" + vbNewLine + "City, State, or Zip"))
                      Assert.True(form.Visible)
                  End Sub)
        ' The failed check must leave no output file behind.
        Assert.False(IO.File.Exists(output))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsVersionAndClosesWithOK()
        ' This is the version the About box reads through My.Application.Info from the same
        ' assembly.
        Dim version As String = GetType(xml2kml.Form1).Assembly.GetName().Version.ToString
        WithForm1(Sub(form)
                      Click(form, "btnAbout", Sub(box)
                                                  Assert.Equal("Version " + version, Find(Of Label)(box, "lblVersion").Text)
                                                  Assert.Equal("KML Geocode", Find(Of Label)(box, "lblTitle").Text)
                                                  ' If this click left the box open, Click would fail
                                                  ' the test.
                                                  box.AcceptButton.PerformClick()
                                              End Sub)
                  End Sub)
    End Sub

    <Fact>
    Public Sub QuitClosesTheWindow()
        Dim closed As Boolean
        WithForm1(Sub(form)
                      ' No answers are passed, because Quit must open no modal window.
                      Click(form, "btnQuit")
                      closed = Not form.Visible
                  End Sub)
        Assert.True(closed)
    End Sub

End Class
