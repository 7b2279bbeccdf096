''' <summary>
''' One test a job of the G-code tool, each driving MainForm as a user would: files are written
''' to a temporary folder, added by a drop on the list, and the buttons are clicked.
''' </summary>
Public Class MainFormTests
   Implements IDisposable

   ''' <summary>
   ''' Each test class instance gets its own random folder under the temp path, so files one test
   ''' writes never land in another test's list.
   ''' </summary>
   Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
   Private ReadOnly form As New gcode_tools.MainForm()

   ''' <summary>
   ''' The folder must exist before GcodeFile writes into it; showing the form creates its controls,
   ''' and the first test checks that it is visible.
   ''' </summary>
   Public Sub New()
      Directory.CreateDirectory(dir)
      form.Show()
   End Sub

   ''' <summary>
   ''' The form is disposed before the folder is deleted, and the recursive delete also removes the
   ''' M_, R_ and T copies the tests create.
   ''' </summary>
   Public Sub Dispose() Implements IDisposable.Dispose
      form.Dispose()
      Directory.Delete(dir, True)
   End Sub

   Private Function Ctl(Of T As Control)(name As String) As T
      ' Find with True searches nested containers too; a missing name throws at index 0, and a
      ' control of another type fails in CType.
      Return CType(form.Controls.Find(name, True)(0), T)
   End Function

   Private ReadOnly Property Names As CheckedListBox
      Get
         ' Holds the file names shown to the user; the hidden list at the same index holds the
         ' full path, and the tests check that both lists move together.
         Return Ctl(Of CheckedListBox)("lstGcode")
      End Get
   End Property

   Private ReadOnly Property Paths As ListBox
      Get
         Return Ctl(Of ListBox)("lstHidden")
      End Get
   End Property

   Private Function GcodeFile(name As String, text As String) As String
      Dim filename As String = Path.Combine(dir, name)
      ' Overwrites any file of that name and returns the full path, which is what a drop carries.
      File.WriteAllText(filename, text)
      Return filename
   End Function

   ' Raises the list's DragDrop event, so the form's own handler takes the files.
   Private Sub Drop(ParamArray files As String())
      Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
      ' OnDragDrop is protected on Control, so it is reached by reflection; an exception from the
      ' handler arrives wrapped in a TargetInvocationException.
      GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Names, New Object() {e})
   End Sub

   Private Sub Click(name As String)
      Ctl(Of Button)(name).PerformClick()
   End Sub

   Private Function ListedNames() As String()
      ' Cast(Of String) needs every item to be a string, which holds because the list shows names,
      ' not paths.
      Return Names.Items.Cast(Of String)().ToArray()
   End Function

   <Fact>
   Public Sub StartShowsTheMainWindow()
      Assert.True(form.Visible)
      Assert.Equal("gcode_tools_win", form.Text)
   End Sub

   <Fact>
   Public Sub DroppedFilesAreListedOnceAndEnableRemove()
      Dim a As String = GcodeFile("a.nc", "G0 X0 Y0" & vbCrLf)
      Dim b As String = GcodeFile("b.nc", "G0 X1 Y1" & vbCrLf)
      Drop(a, b)
      ' Dropping a again adds nothing, and the order stays as first dropped.
      Drop(a)
      Assert.Equal(New String() {a, b}, Paths.Items.Cast(Of String)().ToArray())
      Assert.Equal(New String() {"a.nc", "b.nc"}, ListedNames())
      Assert.True(Ctl(Of Button)("btnRemove").Enabled)
   End Sub

   <Fact>
   Public Sub RemoveKeepsTheSelectionInPlaceOrOnTheNewLastEntry()
      ' Empty files are enough here because only the list order and selection are checked.
      Drop(GcodeFile("a.nc", ""), GcodeFile("b.nc", ""), GcodeFile("c.nc", ""))
      ' Removing the middle row leaves the selection at index 1, now c; the next remove takes the
      ' last row, so the selection moves back to 0; the final remove leaves -1 and disables
      ' Remove.
      Names.SelectedIndex = 1
      Click("btnRemove")
      Assert.Equal(New String() {"a.nc", "c.nc"}, ListedNames())
      Assert.Equal(Path.Combine(dir, "c.nc"), Paths.Items(1))
      Assert.Equal(1, Names.SelectedIndex)
      Click("btnRemove")
      Assert.Equal(New String() {"a.nc"}, ListedNames())
      Assert.Equal(0, Names.SelectedIndex)
      Click("btnRemove")
      Assert.Equal(0, Paths.Items.Count)
      Assert.Equal(-1, Names.SelectedIndex)
      Assert.False(Ctl(Of Button)("btnRemove").Enabled)
   End Sub

   <Fact>
   Public Sub UpAndDownMoveTheEntryWithItsCheckMark()
      ' Only b has coordinates, so the label shows its single point as both corners once b is
      ' selected at the top.
      Drop(GcodeFile("a.nc", ""), GcodeFile("b.nc", "G0 X50 Y60" & vbCrLf), GcodeFile("c.nc", ""))
      Names.SetItemChecked(1, True)
      Names.SelectedIndex = 1
      Click("btnUp")
      Assert.Equal(New String() {"b.nc", "a.nc", "c.nc"}, ListedNames())
      Assert.Equal(Path.Combine(dir, "b.nc"), Paths.Items(0))
      Assert.True(Names.GetItemChecked(0))
      Assert.False(Names.GetItemChecked(1))
      Assert.Equal(0, Names.SelectedIndex)
      Assert.Equal("(50.0000,60.0000)-(50.0000,60.0000)", Ctl(Of Label)("lblPos").Text)
      Assert.False(Ctl(Of Button)("btnUp").Enabled)
      ' Two moves down take b from index 0 to 2, carrying its check mark and path, which leaves
      ' Down disabled and Up enabled.
      Click("btnDown")
      Click("btnDown")
      Assert.Equal(New String() {"a.nc", "c.nc", "b.nc"}, ListedNames())
      Assert.Equal(Path.Combine(dir, "b.nc"), Paths.Items(2))
      Assert.True(Names.GetItemChecked(2))
      Assert.False(Ctl(Of Button)("btnDown").Enabled)
      Assert.True(Ctl(Of Button)("btnUp").Enabled)
   End Sub

   <Fact>
   Public Sub SelectionShowsCombinedExtentsAndLastFeedOfCheckedFiles()
      Drop(GcodeFile("a.nc", "G0 X10 Y5 F300" & vbCrLf),
           GcodeFile("b.nc", "G1 X100 Y100 F9" & vbCrLf),
           GcodeFile("c.nc", "G1 X-2 Y20 F 1500" & vbCrLf),
           GcodeFile("d.nc", "g1 x12 y8 f250" & vbCrLf))
      ' The extents come from the checked files a and c, not from the selected b: a gives (10,5)
      ' and c gives (-2,20), so X runs from -2 to 10 and Y from 5 to 20, a size of 12 x 15.
      Names.SetItemChecked(0, True)
      Names.SetItemChecked(2, True)
      Names.SelectedIndex = 1
      Assert.Equal("(-2.0000,5.0000)-(10.0000,20.0000)", Ctl(Of Label)("lblPos").Text)
      Assert.Equal("12.0000 mm x 15.0000 mm", Ctl(Of Label)("lblSize").Text)
      ' The feed shown is the last F word over the checked files in list order: 300 from a, then
      ' 1500 from c, whose "F 1500" has a space.
      Assert.Equal("1500", Ctl(Of TextBox)("txFeed").Text)
      ' Lowercase words count as well.
      Names.SetItemChecked(3, True)
      ' The selection is set again after checking d before the labels are read; d's x12 raises
      ' xmax to 12 and its f250 becomes the last feed.
      Names.SelectedIndex = 0
      Assert.Equal("(-2.0000,5.0000)-(12.0000,20.0000)", Ctl(Of Label)("lblPos").Text)
      Assert.Equal("250", Ctl(Of TextBox)("txFeed").Text)
   End Sub

   <Fact>
   Public Sub FeedUpdateRewritesEveryCopyOfTheFirstFeed()
      ' F1500 is a prefix of F15000, and the assert shows only whole F1500 words change to
      ' F800.0000.
      Dim a As String = GcodeFile("a.nc", "G1 X5 F1500" & vbCrLf & "G1 X6 F15000" & vbCrLf & "G1 X7 F1500" & vbCrLf)
      Dim b As String = GcodeFile("b.nc", "G0 X1 Y1" & vbCrLf)
      Drop(a, b)
      ' Nothing is checked, so the selected row decides which file btnFeed rewrites.
      Names.SelectedIndex = 0
      Ctl(Of TextBox)("txFeed").Text = "800"
      Click("btnFeed")
      Assert.Equal("G1 X5 F800.0000" & vbCrLf & "G1 X6 F15000" & vbCrLf & "G1 X7 F800.0000" & vbCrLf, File.ReadAllText(a))
      ' A file with no F word is left as it is.
      Names.SelectedIndex = 1
      Click("btnFeed")
      Assert.Equal("G0 X1 Y1" & vbCrLf, File.ReadAllText(b))
   End Sub

   <Fact>
   Public Sub MoveWritesPrefixedCopyOrOverwrites()
      Dim a As String = GcodeFile("a.nc", "G0 X1 Y2" & vbCrLf & "M05" & vbCrLf)
      Drop(a)
      Names.SetItemChecked(0, True)
      Ctl(Of TextBox)("txMoveX").Text = "5"
      Ctl(Of TextBox)("txMoveY").Text = "-1.5"
      ' X1 + 5 = 6 and Y2 - 1.5 = 0.5; the result goes to an M_ copy that is added to the list,
      ' ends with an extra CRLF, and leaves a unchanged.
      Click("btnMove")
      Assert.Equal("G0 X6.0000 Y0.5000" & vbCrLf & "M05" & vbCrLf & vbCrLf, File.ReadAllText(Path.Combine(dir, "M_a.nc")))
      Assert.Equal(New String() {"a.nc", "M_a.nc"}, ListedNames())
      Assert.Equal("G0 X1 Y2" & vbCrLf & "M05" & vbCrLf, File.ReadAllText(a))
      Ctl(Of RadioButton)("rdOverwrite").Checked = True
      ' In overwrite mode a itself is rewritten and no new list entry appears.
      Click("btnMove")
      Assert.StartsWith("G0 X6.0000 Y0.5000" & vbCrLf, File.ReadAllText(a))
      Assert.Equal(2, Names.Items.Count)
      ' Each word moves once, also in a file whose lines end in LF alone.
      Dim b As String = GcodeFile("b.nc", "g0 x1 y1" & vbLf & "g1 x10 y10" & vbLf)
      Drop(b)
      Names.SetItemChecked(0, False)
      ' The list is now a, M_a, b, so index 2 is b; x1 y1 moves to X6 Y-0.5 and x10 y10 to X15
      ' Y8.5, with the words written in upper case while the g codes keep their case.
      Names.SetItemChecked(2, True)
      Click("btnMove")
      Assert.Equal("g0 X6.0000 Y-0.5000" & vbLf & "g1 X15.0000 Y8.5000" & vbLf & vbCrLf, File.ReadAllText(b))
   End Sub

   <Fact>
   Public Sub RotateTurnsEveryCheckedFileWithTheCombinedExtents()
      Dim a As String = GcodeFile("a.nc", "G0 X0 Y0" & vbCrLf & "G1 X10 Y5" & vbCrLf)
      Dim b As String = GcodeFile("b.nc", "G1 X40 Y20" & vbCrLf)
      Drop(a, b)
      Names.SetItemChecked(0, True)
      Names.SetItemChecked(1, True)
      ' The checked files span X 0 to 40 and Y 0 to 20; each point (x, y) is written Y first as Y
      ' = 40 - x and X = y, so (10,5) becomes Y30 X5 and (40,20) becomes Y0 X20.
      Click("btnRotate")
      Assert.Equal("G0 Y40.0000 X0.0000" & vbCrLf & "G1 Y30.0000 X5.0000" & vbCrLf & vbCrLf, File.ReadAllText(Path.Combine(dir, "R_a.nc")))
      Assert.Equal("G1 Y0.0000 X20.0000" & vbCrLf & vbCrLf, File.ReadAllText(Path.Combine(dir, "R_b.nc")))
      Assert.Equal(New String() {"a.nc", "b.nc", "R_a.nc", "R_b.nc"}, ListedNames())
      Ctl(Of RadioButton)("rdROverwrite").Checked = True
      Click("btnRotate")
      ' The R_ copies are unchecked, so the extents stay the same and b gets the same text as R_b.
      Assert.StartsWith("G1 Y0.0000 X20.0000" & vbCrLf, File.ReadAllText(b))
   End Sub

   <Fact>
   Public Sub JoinKeepsTheFirstFileAndOnlyMotionOfLaterOnesWithOneM05()
      Dim sources As String() = {"",
         "G21" & vbCrLf & "G0 X0 Y0" & vbCrLf & "M05" & vbCrLf,
         "G21" & vbCrLf & "G 2 X5 Y5" & vbCrLf & "M3 S100" & vbCrLf & "G4 P1" & vbCrLf & "M05" & vbCrLf}
      ' The empty source adds nothing; the first non-empty one keeps its header but loses its M05,
      ' a blank line follows, and the later file keeps only its "G 2" motion line, with one M05 at
      ' the end.
      Assert.Equal("G21" & vbCrLf & "G0 X0 Y0" & vbCrLf & vbCrLf & "G 2 X5 Y5" & vbCrLf & "M05" & vbCrLf, form.joinGCode(sources))
      ' Cancelling the save dialog writes nothing, not even to the name saved last time.
      Dim saved As String = GcodeFile("saved.nc", "G0 X9 Y9" & vbCrLf)
      Drop(GcodeFile("a.nc", sources(1)))
      Names.SetItemChecked(0, True)
      ' The dialog is a private field, so it is read by reflection and preset to an existing file
      ' that a save would overwrite.
      Dim dialog As SaveFileDialog = CType(GetType(gcode_tools.MainForm).GetField("saveFileDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), SaveFileDialog)
      dialog.FileName = saved
      ' Click blocks while a modal window runs its own message loop, and this Windows Forms timer
      ' fires inside that loop, closing every open form except the main one.
      Using closer As New Timer With {.Interval = 500}
         AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If open IsNot form Then open.Close()
                                    Next
                                 End Sub
         closer.Start()
         Click("btnJoin")
      End Using
      Assert.Equal("G0 X9 Y9" & vbCrLf, File.ReadAllText(saved))
      Assert.Equal(New String() {"a.nc"}, ListedNames())
   End Sub

   <Fact>
   Public Sub TileWritesXByYCopiesSteppedByTheExtents()
      Dim a As String = GcodeFile("a.nc", "G0 X0 Y0" & vbCrLf & "G1 X10 Y5" & vbCrLf & "M05" & vbCrLf)
      Drop(a)
      Names.SetItemChecked(0, True)
      Ctl(Of TextBox)("txTileX").Text = "2"
      Ctl(Of TextBox)("txTileY").Text = "2"
      ' The extents are 10 by 5, so copy (i, j) is shifted by 10*i in X and 5*j in Y; the first
      ' copy keeps its original text, and a single M05 ends the file.
      Click("btnTile")
      Assert.Equal(String.Join(vbCrLf, "G0 X0 Y0", "G1 X10 Y5", "", "G0 X10.0000 Y0.0000", "G1 X20.0000 Y5.0000", "",
                               "G0 X0.0000 Y5.0000", "G1 X10.0000 Y10.0000", "G0 X10.0000 Y5.0000", "G1 X20.0000 Y10.0000", "M05", ""),
                   File.ReadAllText(Path.Combine(dir, "T2x2-a.nc")))
      Assert.Equal(New String() {"a.nc", "T2x2-a.nc"}, ListedNames())
   End Sub

   <Fact>
   Public Sub SizeOfTextWithoutXOrYKeepsTheStartingBounds()
      ' With no X or Y words, the bounds keep their start values: xmin and ymin are 1000, and xmax
      ' and ymax are 0.
      Dim sz As gcode_tools.MainForm.gcSize = form.getGcodeSize("G21" & vbCrLf & "M05" & vbCrLf)
      Assert.Equal(New Double() {1000, 0, 1000, 0}, New Double() {sz.xmin, sz.xmax, sz.ymin, sz.ymax})
   End Sub
End Class
