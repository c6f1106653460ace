''' <summary>
''' A Windows form that turns a table of addresses into a KML file of placemarks. The user first
''' picks an XML or Excel input (btnInput), which loads a table into DataGridView1 and fills six
''' combo boxes with "None" plus every column name. Next they pick the output path (btnOutput), map
''' columns to label, street, city, state, zip and country, then press btnProcess. That builds one
''' Placemark per grid row, with a geocodable address and an HTML description of all columns, writes
''' the file and exits. Each button disables itself after use, so the form runs its steps in this
''' order once.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Filled only by the XML path; the Excel path binds its own local DataSet instead.
    ''' </summary>
    Private ThedataSet As New DataSet

    Private Sub btnInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput.Click
        Dim filext As String
        Dim dotpos As Integer
        Dim thefile As String

        With Me.OpenFileDialog1
            .Filter = "xml files(*.xml)|*.xml|Excel files(*.xls)|*.xls"
            .Title = "Input address file"
            ' Or evaluates both sides; a cancelled dialog leaves FileName empty, so either test
            ' ends the handler before anything is loaded.
            If (.ShowDialog() = Windows.Forms.DialogResult.Cancel) Or (.FileName = "") Then
                Exit Sub
            End If

            thefile = .FileName
        End With

        txtInput.Text = thefile
        dotpos = thefile.LastIndexOf(".")
        ' Takes exactly three characters after the last dot, e.g. "C:\data\list.xls" gives "xls".
        ' Any other extension, including "xml", goes to the XML reader.
        filext = thefile.Substring(dotpos + 1, 3)

        If filext.ToLower = "xls" Then
            ProcessXLSFile(thefile)
        Else
            ProcessXMLFile(thefile)
        End If
        btnOutput.Enabled = True
        txtOutput.Enabled = True
        ' Index 0 of every combo is the "None" entry added by the loaders, so all roles start
        ' unmapped.
        cboStreet.SelectedIndex = 0
        cboCity.SelectedIndex = 0
        cboState.SelectedIndex = 0
        cboZip.SelectedIndex = 0
        cboLabel.SelectedIndex = 0
        cboCountry.SelectedIndex = 0
        DataGridView1.Enabled = True
        GroupBox1.Enabled = True
        ' Disabling input means the grid and combo lists are filled only once; the loaders append
        ' to the combos without clearing them.
        btnInput.Enabled = False

    End Sub

    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutput.Click
        Dim dotkml As String
        With Me.SaveFileDialog1
            .Filter = "kml files (*.kml)|*.kml"
            .Title = "Output KML file"
            If (.ShowDialog = DialogResult.Cancel) Or (.FileName = "") Then
                Exit Sub
            End If

            ' Only exact ".kml" or ".KML" endings are kept, so "out.Kml" becomes "out.Kml.kml".
            If (Not (.FileName.EndsWith(".kml")) And Not (.FileName.EndsWith(".KML"))) Then
                dotkml = .FileName + ".kml"
            Else
                dotkml = .FileName
            End If
        End With
        Me.txtOutput.Text = dotkml
        btnProcess.Enabled = True
        btnProcess.Visible = True
        btnOutput.Enabled = False
    End Sub


    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Dim thekmlstring As New System.Text.StringBuilder
        Dim allrows As Boolean, allcols As Integer
        Dim theaddress As String, fldval As String
        Dim fldnum As Integer, thezip As String
        Dim flddesc As String, thename As String
        Dim i As Integer, j As Integer, thelatitude As Int32
        Dim thecty As String, thestate As String, thelongitude As Int32
        Dim thestreet As String, thecountry As String
        Dim badzip As Integer, nocty As Integer, nostate As Integer
        Dim nozip As Integer, noaddress As Integer, counter As Integer
        Dim thefileWriter As System.IO.StreamWriter
        Dim aptposition As Integer

        If txtInput.Text = "" Then
            MsgBox("Please set the input file name")
            Exit Sub
        End If
        If txtOutput.Text = "" Then
            MsgBox("Please set the output file name")
            Exit Sub
        End If

        If Me.DataGridView1.RowCount = 0 Then
            MsgBox("There are no cases to process")
            Exit Sub
        End If

        ' Selected indices are never negative, so the sum is 0 only when city, state and zip are
        ' all "None" (index 0).
        If Me.cboCity.SelectedIndex + Me.cboState.SelectedIndex + Me.cboZip.SelectedIndex = 0 Then
            MsgBox("At least one of the following fields must not be None:" + vbNewLine + "City, State, or Zip")
            Exit Sub
        End If
        counter = 0
        'write the first part of the kml file
        With thekmlstring
            ' Root element and namespace for KML 2.0; the matching close tags are appended after
            ' the row loop.
            .Append("<kml xmlns=" + Chr(34) + "http://earth.google.com/kml/2.0" + Chr(34) + ">" + vbNewLine)
            .Append("<Document>" + vbNewLine)
            ' One Placemark is written per grid row even when fields are blank; the blank-field
            ' counters only tally the gaps.
            For i = 0 To DataGridView1.Rows.Count - 1
                theaddress = ""
                flddesc = ""
                thecountry = ""
                For j = 0 To DataGridView1.Columns.Count - 1
                    ' Roles are tested in this order, so a column chosen for several roles takes
                    ' only the first one (label before street, and so on). Address parts are
                    ' joined in grid column order, not role order.
                    If DataGridView1.Columns(j).Name = Me.cboLabel.SelectedItem Then
                        fldnum = 0      'ID or Name
                    ElseIf DataGridView1.Columns(j).Name = Me.cboStreet.SelectedItem Then
                        fldnum = 1      'street address
                    ElseIf DataGridView1.Columns(j).Name = Me.cboCity.SelectedItem Then
                        fldnum = 2      'city
                    ElseIf DataGridView1.Columns(j).Name = Me.cboState.SelectedItem Then
                        fldnum = 3      'state
                    ElseIf DataGridView1.Columns(j).Name = Me.cboZip.SelectedItem Then
                        fldnum = 4      'zip
                    ElseIf DataGridView1.Columns(j).Name = Me.cboCountry.SelectedItem Then
                        fldnum = 5      'Country
                    Else
                        fldnum = -1     'not a selected field
                    End If
                    Select Case fldnum
                        Case 0
                            'id or name
                            thename = DataGridView1.Item(j, i).Value.ToString
                            ' The label is not reset per row, so with no label column every
                            ' placemark gets the same (empty) name.
                            thename = LTrim(thename)    'just in case
                            ' The name goes into XML element text, so "&" must become "&amp;". The
                            ' description needs no escaping because it is written inside CDATA.
                            thename = Replace(thename, "&", "&amp;")
                        Case 1
                            'street address
                            thestreet = DataGridView1.Item(j, i).Value.ToString
                            ' Each marker cuts the street at its first match, case-sensitively,
                            ' e.g. "45 Oak Rd Apt. 3B" becomes "45 Oak Rd " so the unit number
                            ' does not disturb geocoding.
                            aptposition = InStr(thestreet, "Apt ")
                            If aptposition > 0 Then thestreet = Strings.Left(thestreet, aptposition - 1)
                            aptposition = InStr(thestreet, "Apt.")
                            If aptposition > 0 Then thestreet = Strings.Left(thestreet, aptposition - 1)
                            aptposition = InStr(thestreet, "Apts ")
                            If aptposition > 0 Then thestreet = Strings.Left(thestreet, aptposition - 1)
                            aptposition = InStr(thestreet, "Apartment ")
                            If aptposition > 0 Then thestreet = Strings.Left(thestreet, aptposition - 1)
                            If Trim(thestreet).Length = 0 Then
                                thestreet = ""
                                noaddress += 1
                                allrows = False
                            ElseIf Strings.Left(thestreet, 3) = "C/O" Then
                                thestreet = ""
                                badzip += 1
                                allrows = False
                            Else
                                thestreet = Replace(thestreet, "&", "&amp;")
                                ' The kept street text, including any space left by the apartment
                                ' cut, starts the address. With city "Springfield", state "IL" and
                                ' zip "62701" the row gives "45 Oak Rd  Springfield, IL 62701".
                                theaddress = theaddress + thestreet
                            End If
                        Case 2
                            'city
                            thecty = DataGridView1.Item(j, i).Value.ToString
                            If Trim(thecty).Length = 0 Then
                                nocty += 1
                                allrows = False
                            Else
                                thecty = Replace(thecty, "&", "&amp;")
                                theaddress = theaddress + " " + thecty
                            End If
                        Case 3
                            'state
                            thestate = DataGridView1.Item(j, i).Value.ToString
                            If Trim(thestate).Length = 0 Then
                                nostate += 1
                                allrows = False
                            Else
                                thestate = Replace(thestate, "&", "&amp;")
                                theaddress = theaddress + ", " + thestate
                            End If
                        Case 4
                            'zip
                            thezip = DataGridView1.Item(j, i).Value.ToString
                            If Trim(thezip).Length = 0 Then
                                nozip += 1
                                allrows = False
                            Else
                                thezip = Replace(thezip, "&", "&amp;")
                                theaddress = theaddress + " " + thezip
                            End If
                        Case 5
                            'country
                            thecountry = DataGridView1.Item(j, i).Value.ToString
                    End Select

                    'construct the kml description
                    flddesc = flddesc + "<b>" + DataGridView1.Columns(j).Name + "</b> " + DataGridView1.Item(j, i).Value.ToString + "<hr>"
                Next j
                ' Country is added after all columns, so it always ends the address; a blank or
                ' unmapped country adds nothing.
                If Trim(thecountry).Length > 0 Then
                    theaddress = theaddress + " " + thecountry
                End If

                counter += 1        'keep track of how many cases are processed

                .Append("<Placemark> <description>" + vbNewLine)
                .Append("<![CDATA[")
                .Append(flddesc)
                .Append("]]>" + vbNewLine)
                .Append("</description>" + vbNewLine)
                .Append("<name>" + thename + "</name>" + vbNewLine)
                .Append("<address>" + theaddress + "</address>")
                .Append("<Style>" + vbNewLine)
                .Append("<BalloonStyle>" + vbNewLine)
                ' The balloon text refers to the placemark description through the KML
                ' $[description] entity, so the balloon shows the HTML built above.
                .Append("<text><![CDATA[$[description]]]></text>" + vbNewLine)
                .Append("</BalloonStyle>")
                .Append("<IconStyle>" + vbNewLine)
                ' KML colours are written as eight hex digits in alpha-blue-green-red order; the
                ' same icon colour is given to every placemark.
                .Append("<color>ff008cff</color>" + vbNewLine)
                .Append("</IconStyle>" + vbNewLine)
                .Append("</Style>" + vbNewLine)
                .Append("</Placemark>" + vbNewLine)
            Next i
            .Append("</Document></kml>")
        End With

        ' CreateText overwrites any existing file at the chosen path; Write with a StringBuilder
        ' writes its ToString text.
        thefileWriter = System.IO.File.CreateText(txtOutput.Text)
        thefileWriter.Write(thekmlstring)
        thefileWriter.Close()
        MsgBox("Finished writing " & counter & " cases")

        ' The program ends after one export, which suits the one-shot enabling of the buttons.
        Application.Exit()


    End Sub
    ''' <summary>
    ''' Reads txtInput.Text, which btnInput set to the same path just before the call, rather than
    ''' the parameter.
    ''' </summary>
    Private Sub ProcessXMLFile(ByRef thefile As String)
        'this shoud process xml files that are saved in a specific format
        Dim sr As System.IO.StreamReader
        Dim j As Integer
        sr = System.IO.File.OpenText(txtInput.Text)
        ' InferSchema builds tables from the XML nesting; the records are taken from the second
        ' inferred table, so input must nest them at that level.
        ThedataSet.ReadXml(txtInput.Text, XmlReadMode.InferSchema)
        sr.Close()
        DataGridView1.DataSource = ThedataSet.Tables(1)
        DataGridView1.Refresh()         'redraw the grid

        ' "None" goes first so that index 0 means unmapped, and column j then sits at index j + 1
        ' in every combo.
        cboStreet.Items.Add("None")
        cboCity.Items.Add("None")
        cboState.Items.Add("None")
        cboZip.Items.Add("None")
        cboLabel.Items.Add("None")
        cboCountry.Items.Add("None")
        For j = 0 To DataGridView1.Columns.Count - 1
            cboStreet.Items.Add(DataGridView1.Columns(j).Name)
            cboCity.Items.Add(DataGridView1.Columns(j).Name)
            cboState.Items.Add(DataGridView1.Columns(j).Name)
            cboZip.Items.Add(DataGridView1.Columns(j).Name)
            cboLabel.Items.Add(DataGridView1.Columns(j).Name)
            cboCountry.Items.Add(DataGridView1.Columns(j).Name)
        Next j
    End Sub
    Private Sub ProcessXLSFile(ByRef thefile As String)

        Dim thexlsheader As Integer
        Dim theConnection As System.Data.OleDb.OleDbConnection
        Dim theCommand As System.Data.OleDb.OleDbCommand
        Dim theAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim theXlsDataSet As DataSet

        'create a connection
        Dim theConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & thefile & ";Extended Properties=""Excel 8.0;HDR=YES;"""

        theConnection = New System.Data.OleDb.OleDbConnection
        theConnection.ConnectionString = theConnectionString

        theConnection.Open()
        Try
            ' The Tables schema lists each sheet (and named range) as a row whose TABLE_NAME can
            ' be queried.
            Dim theTables As DataTable = theConnection.GetSchema(OleDb.OleDbMetaDataCollectionNames.Tables)

            ' With a single table it is used directly; the dialog appears only when there is a
            ' choice.
            Dim dr As DataRow = theTables.Rows(0)
            If theTables.Rows.Count > 1 Then
                'list all sheets in the excel file so that one of them can be selected
                Dim chooseSheet As New Chooser
                For Each dr In theTables.Rows
                    chooseSheet.lstTables.Items.Add(dr("TABLE_NAME").ToString)
                Next
                chooseSheet.lstTables.SelectedIndex = 0
                chooseSheet.ShowDialog()
                ' The list was filled in schema-row order, so the chosen list index is also the
                ' row index.
                dr = theTables.Rows(chooseSheet.lstTables.SelectedIndex)
            End If

            ' Brackets let sheet names with "$" or spaces be used as table names in the Jet query.
            theCommand = New OleDb.OleDbCommand("SELECT * FROM [" + dr("TABLE_NAME").ToString + "]", theConnection)
            theAdapter = New OleDb.OleDbDataAdapter
            theAdapter.SelectCommand = theCommand

            theXlsDataSet = New DataSet
            theAdapter.Fill(theXlsDataSet)
            Me.DataGridView1.DataSource = theXlsDataSet.Tables(0)
            Me.DataGridView1.Refresh()
        Finally
            ' The connection closes even if the query fails; the exception then propagates and the
            ' combo boxes below stay empty.
            theConnection.Close()
        End Try

        cboStreet.Items.Add("None")
        cboCity.Items.Add("None")
        cboState.Items.Add("None")
        cboZip.Items.Add("None")
        cboLabel.Items.Add("None")
        cboCountry.Items.Add("None")
        For thexlsheader = 0 To DataGridView1.Columns.Count - 1
            cboStreet.Items.Add(DataGridView1.Columns(thexlsheader).Name)
            cboCity.Items.Add(DataGridView1.Columns(thexlsheader).Name)
            cboState.Items.Add(DataGridView1.Columns(thexlsheader).Name)
            cboZip.Items.Add(DataGridView1.Columns(thexlsheader).Name)
            cboLabel.Items.Add(DataGridView1.Columns(thexlsheader).Name)
            cboCountry.Items.Add(DataGridView1.Columns(thexlsheader).Name)
        Next
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        ' Shows the default instance of the about box modally.
        My.Forms.AboutBox1.ShowDialog()
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        ' Ends the application at any stage without writing output.
        Application.Exit()
    End Sub

End Class
