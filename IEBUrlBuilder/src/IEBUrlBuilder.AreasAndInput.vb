' Manages a plain-text file of named latitude/longitude boxes ("shapes") at m_strAreaShapeFile and
' the form controls that fill in a search box. Shapes pass between that file, the cboAreaShapes
' list (T4N items holding a name, four bounds and an event count) and the four bound text boxes:
' saving writes the boxes out, filling copies a selected item back in, and deleting and importing
' rewrite or append to the file while keeping the list in step with it. The centre latitude and
' longitude boxes are parsed when they lose focus and set m_bLatParsed and m_bLonParsed. The
' spread handlers compute bounds around the centre only while those flags are set, and hand-edited
' bounds are clamped and then passed to RaiseDimsWarning.
Imports System.Math
Imports System.Text
Imports System.IO

Partial Public Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the shape file. With updateShape named, the lines already in the file are written
    ''' back and any line that begins with its name is replaced by that record; a blank name writes
    ''' the default shape list.
    ''' </summary>
    Private Sub RebuildAreaShapes(ByVal updateShape As T4N)
        Dim lstShapes As New List(Of String)

        lstShapes.Add("# This shape file can be edited with any plain text editor")
        lstShapes.Add("# The format is Shape Name,MinLat,MaxLat,MinLon,MaxLon,Number Of Events")
        lstShapes.Add("#")
        lstShapes.Add("# The decimal point and trailing zero are not significant and do not have to be added")
        lstShapes.Add("# Punctuation marks should NOT be used in the shape name if possible. Absolutely NO commas in the name or the list will fail.")
        lstShapes.Add("# The number of events does not have to be used but must be 0 if no count is to be given")
        lstShapes.Add("#")
        lstShapes.Add("# Any comment you wish to make for your own reference must start with the # sign")
        lstShapes.Add("# Comments can appear anywhere in the listing.")
        lstShapes.Add("#")
        ' Each line is Name,MinLat,MaxLat,MinLon,MaxLon,Count. Some entries have MinLon greater
        ' than MaxLon, such as 168 to -156 here. The longitude spread handler produces boxes of
        ' the same form when it wraps past 180.
        lstShapes.Add("ALEUTIAN ISLANDS(IEB),48.0000,57.0000,168.0000,-156.0000,1000")
        lstShapes.Add("ALGIERS,29.0000,37.0000,-1.0000,8.0000,0")
        lstShapes.Add("AMERICAN30S,30.0000,39.9900,-125.0000,-75.0000,0")
        lstShapes.Add("BAJA CALIFORNIA,31.0000,34.5000,-118.0000,-114.5000,0")
        lstShapes.Add("CAMPI FLEGRI,40.7900,40.8500,14.0300,14.1200,0")
        lstShapes.Add("CASCADIA(IEB),38.0000,51.0000,-128.0000,-118.0000,1000")
        lstShapes.Add("CENTRAL AMERICA(IEB),4.9200,28.7700,-118.4800,-53.4400,1000")
        lstShapes.Add("CENTRAL SOUTH AMERICA(IEB),-39.9100,-0.0140,-89.2830,-57.6560,1000")
        lstShapes.Add("CHAITEN AREA,-43.2000,-42.4000,-72.9000,-72.3000,0")
        lstShapes.Add("CHILE 2010,-39.5000,-31.0000,-75.0000,-69.3000,0")
        lstShapes.Add("CLEVLAND VOLCANO ALASKA,52.0000,53.5000,-170.5000,-168.5000,0")
        lstShapes.Add("COLORADO - NEW MEXICO BORDER,36.0000,38.0000,-109.0000,-102.0000,0")
        lstShapes.Add("CUBA HAITI REGION,16.0000,21.0000,-76.0000,-61.0000,0")
        lstShapes.Add("EAST AFRICAN RIFT(IEB),-20.6300,26.5900,23.1200,51.5000,1000")
        lstShapes.Add("EAST MEDITERRANEAN(IEB),31.5800,41.2200,7.5600,45.8800,1000")
        lstShapes.Add("EL HIERRO,27.3000,28.1000,-18.5000,-17.6000,0")
        lstShapes.Add("FIJI/TONGA REGION(IEB),-32.2000,-12.1000,170.5000,-164.8000,1000")
        lstShapes.Add("GREATER ALASKA,56.0000,67.0000,-161.0000,-137.0000,0")
        lstShapes.Add("GULF OF ADEN,10.0000,14.0000,43.0000,46.0000,0")
        lstShapes.Add("HINDU KUSH,34.0000,37.5000,69.0000,72.0000,0")
        lstShapes.Add("HORN OF AFRICA(IEB),0.0000,21.7000,37.0000,59.0000,1000")
        lstShapes.Add("ICELAND,62.2500,66.2500,-24.0000,-12.0000,0")
        lstShapes.Add("JAPAN REGION(IEB),22.000,56.000,127.000,159.000,1000")
        lstShapes.Add("KILAUEA AREA,19.2200,19.5000,-155.2500,-155.1200,0")
        lstShapes.Add("MADAGASCAR/SEYCHELLES,-27.6060,-1.7580,39.4200,62.6700,1000")
        lstShapes.Add("MELIMOYU AREA,-44.2000,-43.5000,-73.5000,-72.0000,0")
        lstShapes.Add("NCAL JDF PLATE,40.0000,45.0000,-132.5000,-123.5000,0")
        lstShapes.Add("NEVADA TEST RANGE,37.6000,37.7000,-116.8000,-116.4000,0")
        lstShapes.Add("NEW MADRID SZ,34.5000,37.5000,-93.0000,-87.0000,0")
        lstShapes.Add("N.SEA OF JAPAN/HOKKAIDO,40.747,47.070,127.771,145.459,2500")
        lstShapes.Add("NORTH & SOUTH KOREA,33.8,43.2,124,131,1000")
        lstShapes.Add("POLYNESIA(IEB),-33.0000,14.0000,93.0000,-155.0000,1000")
        lstShapes.Add("PUERTO RICO,17.8000,19.4000,-67.8000,-65.3000,0")
        lstShapes.Add("SANTA CRUZ ISLANDS,-13.5000,-10.0000,164.0000,169.0000,0")
        lstShapes.Add("# This is a very small area and may not display properly in the 3D viewer.")
        lstShapes.Add("SANTORINI - GREECE,36.0000,36.5000,25.0000,26.0000,0")
        lstShapes.Add("SE. ASIA REGION(IEB),9.8000,37.7200,64.5100,107.5800,1000")
        lstShapes.Add("THE GEYSERS AREA,38.7250,38.8750,-122.9000,-122.6500,0")
        lstShapes.Add("TIP OF AFRICA,-40.0000,-15.0000,5.0000,40.0000,1000")
        lstShapes.Add("TOBA AREA,1.0000,3.5000,94.0000,100.0000,0")
        lstShapes.Add("TOBA CALDERA,2.0000,3.0000,98.2500,99.2500,0")
        lstShapes.Add("VALPARAISO AREA,-32.9000,-32.0000,-73.0000,-71.0000,0")
        lstShapes.Add("WIDER CA AREA,27.0000,40.0000,-123.0000,-114.0000,0")
        lstShapes.Add("YELLOWSTONE PARK,44.1023,45.1085,-111.1074,-109.9800,0")
        ' The string comparison is true for any name that is not blank. When it is true, the
        ' defaults are thrown away and the file is read back, so the file must already exist;
        ' File.ReadAllLines throws if it does not.
        If updateShape.Text.Trim > "" Then lstShapes = New List(Of String)(File.ReadAllLines(m_strAreaShapeFile))

        ' Append is False, so the file is truncated and only the lines in lstShapes are written.
        Dim objWriteFile As New StreamWriter(m_strAreaShapeFile, False)

        For Each strShape As String In lstShapes
            ' The match is on the whole name before the first comma, so a longer name that starts
            ' with it keeps its line. The replacement is written in upper case with ItemData as
            ' the event count.
            If (updateShape.Text.Trim > "") AndAlso (strShape.StartsWith(updateShape.Text & ",")) Then
                ' Invariant formatting always writes '.' as the decimal point. This keeps the
                ' comma free to act only as the field separator, even on machines whose culture
                ' uses a decimal comma.
                strShape = updateShape.Text.ToUpper & "," & updateShape.Value1.ToString(CultureInfo.InvariantCulture) & "," & updateShape.Value2.ToString(CultureInfo.InvariantCulture) & "," & updateShape.Value3.ToString(CultureInfo.InvariantCulture) & "," & updateShape.Value4.ToString(CultureInfo.InvariantCulture) & "," & updateShape.ItemData.ToString
            End If
            objWriteFile.WriteLine(strShape)
        Next
        ' Closing the writer releases the file, so the other handlers in this class can reopen it
        ' afterwards.
        objWriteFile.Flush()
        objWriteFile.Close()
    End Sub

    ''' <summary>
    ''' The two date pickers can be edited only while "all dates" is unchecked. The magnitude and
    ''' depth handlers below follow the same pattern for their own pair of controls.
    ''' </summary>
    Private Sub chkAllDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllDates.CheckedChanged
        If chkAllDates.Checked = False Then
            dtpEnd.Enabled = True
            dtpStart.Enabled = True
        Else
            dtpEnd.Enabled = False
            dtpStart.Enabled = False
        End If
    End Sub

    Private Sub chkAllMags_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllMags.CheckedChanged
        If chkAllMags.Checked = False Then
            nudMagMin.Enabled = True
            nudMagMax.Enabled = True
        Else
            nudMagMin.Enabled = False
            nudMagMax.Enabled = False
        End If
    End Sub

    Private Sub chkAllDepths_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllDepths.CheckedChanged
        If chkAllDepths.Checked = False Then
            nudMinDepth.Enabled = True
            nudMaxDepth.Enabled = True
        Else
            nudMinDepth.Enabled = False
            nudMaxDepth.Enabled = False
        End If
    End Sub

    Private Sub HelpClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click

        ' Process.Start with a web address opens it in the user's default browser.
        Process.Start("http://urlbuilder-help.example/iris-earthquake-browser-url-builder/")
    End Sub

    ''' <summary>
    ''' Saves the current box as a shape. A new name is appended to the file; an existing name
    ''' has its line rewritten through RebuildAreaShapes and replaces the list entry.
    ''' </summary>
    Private Sub cmdSaveShape_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveShape.Click
        Dim strShapeName As String = ""
        Dim bAlreadyExists As Boolean = False
        Dim iIndex As Integer = 0
        Dim updateShape As T4N = Nothing

        ' InputBox returns an empty string on Cancel, so Cancel takes the "No entry detected"
        ' path.
        ' Commas are dropped from the name, since they separate the fields of the shape file.
        strShapeName = InputBox("Enter a name for the shape. You may use spaces but no other punctuation.", "Name Of Shape").Replace(",", "")

        'First check that an entry has been made. Then check that the new name does not already exist. If it does exist, rebuild the file. 
        'If the name did not pre-exist, then we can add it to the list and also the text to the shapes file.

        If strShapeName.Trim > "" Then

            ' The compare is exact and case-sensitive against the upper-cased input. Typing
            ' "Iceland" therefore finds an item whose Text is "ICELAND", but it would not find an
            ' item stored in lower case.
            For Each savedShape As T4N In cboAreaShapes.Items
                If savedShape.Text = strShapeName.ToUpper Then
                    bAlreadyExists = True
                    Exit For
                End If
            Next

            'add the new record to a class object
            updateShape = New T4N(strShapeName.ToUpper, CDec(Val(txtLatMin.Text)), CDec(Val(txtLatMax.Text)), CDec(Val(txtLonMin.Text)), CDec(Val(txtLonMax.Text)), CInt(Val(cboNumEvents.SelectedItem.ToString)))

            ' A new name is appended, so the file's existing lines, comments included, are left as
            ' they are.
            If bAlreadyExists = False Then
                Dim objWriteFile As New StreamWriter(m_strAreaShapeFile, True)
                ' The file gets the box text as typed, while the list item holds the Val results.
                ' For "12.5x", Val gives 12.5. A comma in any box adds a field to the line.
                objWriteFile.WriteLine(strShapeName.ToUpper & "," & txtLatMin.Text & "," & txtLatMax.Text & "," & txtLonMin.Text & "," & txtLonMax.Text & "," & cboNumEvents.SelectedItem.ToString)
                objWriteFile.Flush()
                objWriteFile.Close()
                ' The list gains the item only after the file has been written and closed.
                cboAreaShapes.Items.Add(updateShape)
            Else
                'rewrite the shapes file with the modified shape
                'I'm not madly happy with what I'm trying to do here. Both the object directly above and below contain all the required parameters. In 
                'RebuildAreaShapes there is no updating of the collection required, as the calling program has already handled this, so I only need the 
                'T4N object to handle new or overwrites. Nevertheless, for the moment while I consider the best way to do this I shall simply repeat the
                'same info as I did with the dim line above.
                updateShape = New T4N(strShapeName.ToUpper, CDec(Val(txtLatMin.Text)), CDec(Val(txtLatMax.Text)), CDec(Val(txtLonMin.Text)), CDec(Val(txtLonMax.Text)), CInt(Val(cboNumEvents.SelectedItem.ToString)))

                ' FindStringExact matches the item's displayed text without regard to case. The
                ' old entry is removed first, so the name appears only once in the list after the
                ' re-add.
                iIndex = cboAreaShapes.FindStringExact(strShapeName.ToUpper)
                cboAreaShapes.Items.RemoveAt(iIndex)

                ' The file line is written from the list item itself, with its Val results, so a
                ' box that holds text that is not a number cannot stop the rewrite.
                RebuildAreaShapes(updateShape)
                ' The updated shape goes to the end of the list, not back to its old position.
                cboAreaShapes.Items.Add(updateShape)

            End If
            ' Selecting by name after either path leaves the saved shape showing in the combo box.
            cboAreaShapes.SelectedIndex = cboAreaShapes.FindStringExact(strShapeName.ToUpper)
        Else
            MessageBox.Show("No entry detected. The shape was not saved.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub cmdFillBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFillBoxes.Click
        Dim workingShape As T4N
        Dim iIndex As Integer = -1

        ' The four bounds are copied with invariant formatting, matching how the file stores them.
        workingShape = CType(cboAreaShapes.SelectedItem, T4N)
        txtLatMin.Text = workingShape.Value1.ToString(CultureInfo.InvariantCulture)
        txtLatMax.Text = workingShape.Value2.ToString(CultureInfo.InvariantCulture)
        txtLonMin.Text = workingShape.Value3.ToString(CultureInfo.InvariantCulture)
        txtLonMax.Text = workingShape.Value4.ToString(CultureInfo.InvariantCulture)

        ' A count of 0 means no count was given, so the events selection is left alone. A count
        ' that is not one of cboNumEvents' entries also leaves it unchanged, because
        ' FindStringExact returns -1.
        If workingShape.ItemData > 0 Then
            iIndex = cboNumEvents.FindStringExact(workingShape.ItemData.ToString)
            If iIndex > -1 Then
                cboNumEvents.SelectedIndex = iIndex
            End If
        End If
        ' Switches back to the first tab, where the filled boxes are shown.
        TabControl1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' This only records My.Settings.RebuildShapes and saves the settings; the shapes file itself
    ''' is not touched here.
    ''' </summary>
    Private Sub RebuildShapes(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRebuildShapes.Click
        If MessageBox.Show("This will rebuild the text file and you will lose any shapes you have added. This will not occur however until you next load the program so you can back up the current contents of the file if you wish. Proceed?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            My.Settings.RebuildShapes = True
            My.Settings.Save()
        End If
    End Sub

    Private Sub EditShapesFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim strInstructions As New StringBuilder("This will open the text file of area shapes in your default editor ready for editing." & vbCrLf & vbCrLf)
        strInstructions.Append(" You must NOT use WordPad, Word or any other word processor to edit the file." & vbCrLf & vbCrLf)
        strInstructions.Append("Brief instruction are given in the file. Proceed?")
        If MessageBox.Show(strInstructions.ToString, AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Process.Start on a file path opens the file with whatever program is associated with
            ' its extension.
            Process.Start(m_strAreaShapeFile)
        End If
    End Sub

    ''' <summary>
    ''' Deletion reads every line and keeps each one that is not the selected shape. It then
    ''' truncates the file, writes the kept lines back, and only then removes the list entry.
    ''' </summary>
    Private Sub DeleteCurrentShape(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelCurrentShape.Click
        Dim bProceed As Boolean
        Dim strInput As String = ""
        Dim lstNewShapes As New List(Of String)
        Dim deleteShape As T4N
        bProceed = True
        If MessageBox.Show("This will delete the shape named in the selection box below. This action cannot be undone. Proceed?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            deleteShape = CType(cboAreaShapes.SelectedItem, T4N)

            Try
                Using objShapesFile As New StreamReader(m_strAreaShapeFile)
                    Do Until objShapesFile.EndOfStream
                        ' Comment lines and other shapes are kept. The StartsWith test is
                        ' case-sensitive, so a line holding the same name in different case would
                        ' survive the delete.
                        strInput = objShapesFile.ReadLine
                        'if this is NOT the shape being deleted then add it to the new list
                        If (strInput.StartsWith(deleteShape.Text & ",") = False) Then lstNewShapes.Add(strInput)
                    Loop
                End Using

            Catch ex As Exception
                MessageBox.Show("Unexpected error reading the shapes file: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                bProceed = False
            End Try

            ' The file is rewritten only if the read finished, so a failed read never leaves the
            ' file truncated.
            If bProceed = True Then
                Try
                    Using objShapesFile As New StreamWriter(m_strAreaShapeFile, False)
                        For Each strLine As String In lstNewShapes
                            objShapesFile.WriteLine(strLine)

                        Next
                        objShapesFile.Flush()
                    End Using
                Catch ex As Exception
                    If MessageBox.Show("Unexpected error writing the shapes file: " & ex.Message & vbCrLf & vbCrLf & "This may mean the file is irreparably damaged. Consider setting the 'rebuild' flag." & vbCrLf & vbCrLf & "Would you like me to do that?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                        ' Calling the Rebuild handler directly means the user still sees its own
                        ' Yes/No confirmation before the flag is set.
                        RebuildShapes(sender, e)
                    End If
                    bProceed = False
                End Try
                If bProceed = True Then
                    ' The list entry is removed only after a successful write, so on a failure the
                    ' list still matches the file.
                    cboAreaShapes.Items.RemoveAt(cboAreaShapes.SelectedIndex)
                    If cboAreaShapes.Items.Count > 0 Then
                        ' After a delete the first remaining shape is selected. If the list is now
                        ' empty, there is no selection.
                        cboAreaShapes.SelectedIndex = 0
                    End If
                    If bProceed = True Then MessageBox.Show("item was deleted successfully!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Import reads a user-chosen file, keeps only the lines that look like shape records, then
    ''' appends them to the shapes file and adds them to the list.
    ''' </summary>
    Private Sub cmdImportShapes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImportShapes.Click
        Dim bProceed As Boolean
        Dim strInput As String = ""
        Dim strFileName As String = ""
        Dim lstNewShapes As New List(Of String())
        Dim strArray() As String
        Dim dlgOpenFile As OpenFileDialog

        bProceed = True
        dlgOpenFile = New OpenFileDialog

        MessageBox.Show("Please note that the import does NOT check for duplicated entries.", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

        With dlgOpenFile
            .FileName = ""
            .Filter = "Text or CSV files (*.txt,*.csv)|*.txt;*.csv"
            .CheckFileExists = True
            .Title = "Select the file that contains the list of shapes."
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                strFileName = .FileName
            Else
                bProceed = False
            End If
        End With
        dlgOpenFile.Dispose()

        If bProceed Then
            Try
                Using objShapesFile As New StreamReader(strFileName)
                    Do Until objShapesFile.EndOfStream
                        strInput = objShapesFile.ReadLine
                        ' A plain comma split is used, so a name that contains a comma yields
                        ' seven or more fields and the line is skipped.
                        strArray = strInput.Split(","c)
                        'To be valid for import we need six fields. The first should be a valid name and the others numeric
                        If strArray.Length = 6 Then
                            ' Only fields 1 to 5 are tested; the name is not. The header line "#
                            ' The format is Shape Name,MinLat,MaxLat,MinLon,MaxLon,Number Of
                            ' Events" splits into six fields, but those fields are not numeric, so
                            ' it is rejected.
                            If (IsNumeric(strArray(1))) AndAlso (IsNumeric(strArray(2))) AndAlso (IsNumeric(strArray(3))) AndAlso (IsNumeric(strArray(4))) AndAlso (IsNumeric(strArray(5))) Then
                                lstNewShapes.Add(strArray)
                            End If
                        End If
                    Loop
                End Using

            Catch ex As Exception
                ' A read error discards everything collected so far, and the shapes file is not
                ' opened.
                MessageBox.Show("Unexpected error reading the input file: " & ex.Message, AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                bProceed = False
            End Try

            If bProceed = True Then
                Try
                    ' Append mode leaves existing lines untouched. Names already in the file are
                    ' added again.
                    Using objShapesFile As New StreamWriter(m_strAreaShapeFile, True)
                        For Each strLine As String() In lstNewShapes
                            'have to do this for both the list item above and the file item below to retain file integrity
                            cboAreaShapes.Items.Add(New T4N(strLine(0).ToUpper, CDec(Val(strLine(1))), CDec(Val(strLine(2))), CDec(Val(strLine(3))), CDec(Val(strLine(4))), CInt(Val(strLine(5)))))
                            ' The file receives the fields as they were read, while the list item
                            ' holds their Val results. For a field such as "1e2", the list gets
                            ' 100 and the file keeps "1e2".
                            objShapesFile.WriteLine(strLine(0).ToUpper & "," & strLine(1) & "," & strLine(2) & "," & strLine(3) & "," & strLine(4) & "," & strLine(5))
                        Next
                        objShapesFile.Flush()
                    End Using
                Catch ex As Exception
                    ' Items added to the list before a write failure stay in the list, even if
                    ' their lines never reached the file.
                    MessageBox.Show("Unexpected error writing to the shapes file: " & ex.Message & vbCrLf & vbCrLf & "You should close and re-open to see if the file is OK", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bProceed = False
                End Try
                If bProceed = True Then MessageBox.Show("Your list was imported successfully!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' One track bar drives both spinners. Each spinner's ValueChanged handler then recomputes its
    ''' own pair of bounds from trbarSpread.Value.
    ''' </summary>
    Private Sub SpreadTrackBarValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbarSpread.ValueChanged
        nudLatSpread.Value = trbarSpread.Value
        nudLonSpread.Value = trbarSpread.Value
    End Sub

    Private Sub nudLatSpread_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLatSpread.ValueChanged

        ' Bounds are computed only when there is text and the last parse succeeded. This stops an
        ' unparsed entry such as "45 30 S" from being read by Val as 45.
        If txtLatitude.Text.Trim > "" AndAlso m_bLatParsed Then
            ' Sums beyond ±88.82 snap to ±88.92. For example, latitude 80 with spread 10 gives a
            ' minimum of 70, and since 90 exceeds 88.82 the maximum becomes "88.92".
            If Val(txtLatitude.Text) - trbarSpread.Value < -88.82 Then
                txtLatMin.Text = "-88.92"   'inset latitude widths are different and smaller towards the poles, so use chart as guide here!
            Else
                txtLatMin.Text = (Val(txtLatitude.Text) - trbarSpread.Value).ToString(CultureInfo.InvariantCulture)
            End If
            If Val(txtLatitude.Text) + trbarSpread.Value > 88.82 Then
                txtLatMax.Text = "88.92"
            Else
                txtLatMax.Text = (Val(txtLatitude.Text) + trbarSpread.Value).ToString(CultureInfo.InvariantCulture)
            End If
            ' The warning check runs only when bounds were actually computed.
            RaiseDimsWarning(1)
        End If
    End Sub

    Private Sub nudLonSpread_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLonSpread.ValueChanged
        If txtLongitude.Text.Trim > "" AndAlso m_bLonParsed Then
            ' Longitudes wrap by 360 instead of clamping. Longitude 175 with spread 10 gives a
            ' maximum of 185, which wraps to -175, and a minimum of 165, so MinLon ends up greater
            ' than MaxLon.
            If Val(txtLongitude.Text) - trbarSpread.Value < -180 Then
                txtLonMin.Text = (Val(txtLongitude.Text) - trbarSpread.Value + 360).ToString(CultureInfo.InvariantCulture)
            Else
                txtLonMin.Text = (Val(txtLongitude.Text) - trbarSpread.Value).ToString(CultureInfo.InvariantCulture)
            End If
            If Val(txtLongitude.Text) + trbarSpread.Value > 180 Then
                txtLonMax.Text = (Val(txtLongitude.Text) + trbarSpread.Value - 360).ToString(CultureInfo.InvariantCulture)
            Else
                txtLonMax.Text = (Val(txtLongitude.Text) + trbarSpread.Value).ToString(CultureInfo.InvariantCulture)
            End If
        End If
        ' Unlike the latitude handler, this call runs even when no bounds were computed.
        RaiseDimsWarning(1)
    End Sub

    ''' <summary>
    ''' On entry the flag is cleared for a blank box or one with interior spaces. The LostFocus
    ''' handler then sets it again once the text has been parsed.
    ''' </summary>
    Private Sub ECLatitude_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLatitude.GotFocus
        If txtLatitude.Text.Trim = "" Then
            m_bLatParsed = False
        ElseIf txtLatitude.Text.Trim.Contains(" ") Then
            m_bLatParsed = False
        Else
            m_bLatParsed = True
        End If
    End Sub

    Private Sub ECLatitude_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLatitude.LostFocus
        Dim strArr() As String
        Dim strLat As String = ""
        Dim strLon As String = ""

        ' A "lat,lon" or "lat;lon" pair fills both boxes, each part going through ParseLatLon. For
        ' example, "12.5,-70" sends "12.5" to the latitude box and "-70" to the longitude box.
        If txtLatitude.Text.Contains(",") Then
            strArr = txtLatitude.Text.Split(","c)
            If strArr.Length = 2 Then
                strLat = ParseLatLon(strArr(0))
                strLon = ParseLatLon(strArr(1))
                txtLatitude.Text = strLat
                txtLongitude.Text = strLon
                m_bLatParsed = True
                m_bLonParsed = True
            Else
                ' One part, or three or more parts, keeps only the first part as the latitude; the
                ' rest are dropped and the longitude box is left alone.
                strLat = ParseLatLon(strArr(0))
                txtLatitude.Text = strLat
                m_bLatParsed = True
            End If

        ElseIf txtLatitude.Text.Contains(";") Then
            strArr = txtLatitude.Text.Split(";"c)
            If strArr.Length = 2 Then
                strLat = ParseLatLon(strArr(0))
                strLon = ParseLatLon(strArr(1))
                txtLatitude.Text = strLat
                txtLongitude.Text = strLon
                m_bLatParsed = True
                m_bLonParsed = True
            Else
                strLat = ParseLatLon(strArr(0))
                txtLatitude.Text = strLat
                m_bLatParsed = True
            End If

        ElseIf txtLatitude.Text.Trim = "" Then
            m_bLatParsed = False

        Else
            ' A lone value, spaced or not, is parsed: "45 30 S", "45.5S" and "45°30'S" alike.
            strLat = ParseLatLon(txtLatitude.Text.Trim)
            txtLatitude.Text = strLat
            m_bLatParsed = True
        End If

        ' A pair also fills the longitude box, so its bounds are recalculated too.
        If m_bLatParsed Then
            nudLatSpread_ValueChanged(sender, e)
        End If
        ' strLon is set only when a pair was split, so the longitude bounds are refreshed only
        ' when the longitude box was just filled.
        If strLon > "" Then nudLonSpread_ValueChanged(sender, e)
    End Sub

    Private Sub ECLongitude_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLongitude.GotFocus
        If txtLongitude.Text.Trim = "" Then
            m_bLonParsed = False
        ElseIf txtLongitude.Text.Trim.Contains(" ") Then
            m_bLonParsed = False
        Else
            m_bLonParsed = True
        End If
    End Sub

    Private Sub ECLongitude_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLongitude.LostFocus
        Dim strArr() As String
        Dim strLon As String = ""

        ' In the longitude box, a pair keeps only its second part, and the latitude box is not
        ' changed. Any other number of parts clears the box and the flag.
        If txtLongitude.Text.Contains(",") Then
            strArr = txtLongitude.Text.Split(","c)
            If strArr.Length = 2 Then
                strLon = ParseLatLon(strArr(1))
                m_bLonParsed = True
            Else
                strLon = "" 'scrap contents here
                m_bLonParsed = False
            End If
            txtLongitude.Text = strLon

        ElseIf txtLongitude.Text.Contains(";") Then
            strArr = txtLongitude.Text.Split(";"c)
            If strArr.Length = 2 Then
                strLon = ParseLatLon(strArr(1))
                m_bLonParsed = True
            Else
                strLon = "" 'scrap contents here
                m_bLonParsed = False
            End If
            txtLongitude.Text = strLon

        ElseIf txtLongitude.Text.Trim = "" Then
            m_bLonParsed = False

        Else
            ' A lone value, spaced or not, is parsed: "45 30 S", "45.5S" and "45°30'S" alike.
            strLon = ParseLatLon(txtLongitude.Text.Trim)
            txtLongitude.Text = strLon
            m_bLonParsed = True
        End If

        ' The bounds follow a new longitude right away, using the current spread.
        If m_bLonParsed Then
            nudLonSpread_ValueChanged(sender, e)
        End If
    End Sub

    Private Sub LonMinLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLonMin.LostFocus
        ' Val reads the leading number. Text that is not a number gives 0, so it passes the clamp
        ' unchanged.
        If Val(txtLonMin.Text) < -180 Then txtLonMin.Text = "-180"
        RaiseDimsWarning(0)
    End Sub

    Private Sub LonMaxLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLonMax.LostFocus
        If Val(txtLonMax.Text) > 180 Then txtLonMax.Text = "180"
        RaiseDimsWarning(0)
    End Sub

    Private Sub LatMinLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLatMin.LostFocus
        ' The clamp limit of ±88.92 matches the value the latitude spread handler snaps to.
        If Val(txtLatMin.Text) < -88.92 Then txtLatMin.Text = "-88.92"
        RaiseDimsWarning(0)
    End Sub

    Private Sub txtLatMax_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLatMax.LostFocus
        If Val(txtLatMax.Text) > 88.92 Then txtLatMax.Text = "88.92"
        RaiseDimsWarning(0)
    End Sub

End Class
