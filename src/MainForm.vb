' Combines, moves, rotates, tiles and re-feeds G-code files listed in a form, working on the raw
' text with regular expressions over X, Y, F and G words. Two lists run in parallel: lstHidden
' holds full paths and lstGcode shows the bare file names with check boxes. Every add, remove and
' reorder changes both lists at the same index, so index i in one always names the same file in
' the other. Most actions read each checked file whole with readGCode, transform the text through
' moveGCode, rotateGCode or joinGCode, and then write it with writeGCode. The result either
' overwrites the source or goes to a new prefixed file, which is then added to both lists.
' getGcodeSize gives the combined extents that rotation and tiling use as their reference, and
' updateGcodeSize shows them after a selection change.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class MainForm
   ''' <summary>
   ''' A bounding box in the file's own coordinates; updateGcodeSize labels the values in mm.
   ''' </summary>
   Public Structure gcSize
      Public xmin As Double
      Public xmax As Double
      Public ymin As Double
      Public ymax As Double
      Public Sub New(xmin As Double, xmax As Double, ymin As Double, ymax As Double)
         Me.xmin = xmin
         Me.xmax = xmax
         Me.ymin = ymin
         Me.ymax = ymax
      End Sub
   End Structure

   Public Sub New()
      Me.InitializeComponent()
   End Sub

   ''' <summary>
   ''' Returns the number of the first F word anywhere in the text, in either case, or 0 when there
   ''' is none; later F words are ignored.
   ''' </summary>
   Public Function getFeed(gcodesrc As String) As Double
      Dim rx As Regex = New Regex("F[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      Dim found As Match = rx.Match(gcodesrc)
      If found.Success = True Then
         Return Convert.ToDouble(found.Groups(1).Value)
      End If
      Return 0
   End Function

   Public Function getGcodeSize(gcodesrc As String) As gcSize
      ' The seed of xmin 1000 and xmax 0 means 0 is always inside the result. X words between 5
      ' and 20 give xmin 0 and xmax 20, and a file with no X word keeps xmin 1000 and xmax 0.
      Dim returnvalue As gcSize = New gcSize(1000,0,1000,0)
      Dim rx As Regex = New Regex("X[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      Dim matchList As MatchCollection
      Dim tmpAxis As Double
      If rx.Match(gcodesrc).Success = True Then
         matchList = rx.Matches(gcodesrc)
         For Each found As Match In matchList
            ' The first group holds the number alone, so "X 12.5" and "x12.5" both give 12.5.
            tmpAxis = Convert.ToDouble(found.Groups(1).Value)
            If returnvalue.xmax < tmpAxis Then returnvalue.xmax = tmpAxis
            If returnvalue.xmin > tmpAxis Then returnvalue.xmin = tmpAxis
         Next
      End If
      ' Y words are scanned over the whole text on their own, so an axis's extent does not depend
      ' on which lines also carry the other axis.
      rx = New Regex("Y[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      If rx.Match(gcodesrc).Success = True Then
         matchList = rx.Matches(gcodesrc)
         For Each found As Match In matchList
            tmpAxis = Convert.ToDouble(found.Groups(1).Value)
            If returnvalue.ymax < tmpAxis Then returnvalue.ymax = tmpAxis
            If returnvalue.ymin > tmpAxis Then returnvalue.ymin = tmpAxis
         Next
      End If
      Return returnvalue
   End Function

   Public Sub updateGcodeSize()
      Dim i As Integer
      Dim gcodesrc As String
      Dim sz As gcSize
      ' Combined extents of all checked files, using the same seed as getGcodeSize, so an empty
      ' selection shows a size of -1000.0000 mm x -1000.0000 mm.
      Dim total_sz As gcSize = New gcSize(1000,0,1000,0)
      For i = 0 To lstHidden.Items.Count - 1
         If lstGcode.GetItemChecked(i) = True Then
            gcodesrc = readGCode(lstHidden.Items(i).ToString)
            ' Overwritten on each checked file, so the box ends up showing the feed of the last
            ' checked file in list order.
            txFeed.Text = Convert.ToString(getFeed(gcodesrc))
            sz = getGcodeSize(gcodesrc)
            If total_sz.xmin > sz.xmin Then total_sz.xmin = sz.xmin
            If total_sz.xmax < sz.xmax Then total_sz.xmax = sz.xmax
            If total_sz.ymin > sz.ymin Then total_sz.ymin = sz.ymin
            If total_sz.ymax < sz.ymax Then total_sz.ymax = sz.ymax
         End If
      Next
      lblSize.Text = (total_sz.xmax - total_sz.xmin).ToString("0.0000") & " mm x " & (total_sz.ymax - total_sz.ymin).ToString("0.0000") & " mm"
      lblPos.Text = "(" & total_sz.xmin.ToString("0.0000") & "," & total_sz.ymin.ToString("0.0000") & ")-(" & total_sz.xmax.ToString("0.0000") & "," & total_sz.ymax.ToString("0.0000") & ")"
   End Sub

   Public Function readGCode(filename As String) As String
      Dim SR As StreamReader = New StreamReader(filename)
      Dim returnstr As String = SR.ReadToEnd()
      SR.Close()
      Return returnstr
   End Function

   Public Sub writeGCode(filename As String, writedata As String)
      ' False opens the file for overwriting rather than appending.
      Dim SW As StreamWriter = New StreamWriter(filename, False)
      SW.Write(writedata)
      SW.Close()
   End Sub

   Public Function moveGCode(gcodesrc As String, xx As Double, yy As Double) As String
      Dim rxX As Regex = New Regex("X[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      Dim rxY As Regex = New Regex("Y[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      Dim matchmoveX As MatchCollection
      Dim matchmoveY As MatchCollection
      Dim tmpAxis As Double
      Dim sb As StringBuilder = New StringBuilder
      Dim tmpline As String
      ' Only CRLF splits lines, and every piece gets CRLF back. Text that ends in CRLF therefore
      ' comes out with one more empty line at the end.
      For Each gc As String In gcodesrc.Split(New String() {vbCrLf}, StringSplitOptions.None)
         tmpline = gc
         matchmoveX = rxX.Matches(gc)
         ' Words are rewritten from the last to the first at their own index, so X1 leaves
         ' X10 alone, and X10 with xx = 5 becomes X15.0000.
         For Each found As Match In matchmoveX.Cast(Of Match)().Reverse()
            tmpAxis = Convert.ToDouble(found.Groups(1).Value)
            tmpline = tmpline.Remove(found.Index, found.Length).Insert(found.Index, "X" & (tmpAxis + xx).ToString("0.0000"))
         Next
         ' Y words are found in the already rewritten line; the X rewrite inserts no Y, so their
         ' matches are unchanged.
         matchmoveY = rxY.Matches(tmpline)
         For Each found As Match In matchmoveY.Cast(Of Match)().Reverse()
            tmpAxis = Convert.ToDouble(found.Groups(1).Value)
            tmpline = tmpline.Remove(found.Index, found.Length).Insert(found.Index, "Y" & (tmpAxis + yy).ToString("0.0000"))
         Next
         sb.Append(tmpline & vbCrLf)
      Next
      Return sb.ToString()
   End Function

   ''' <summary>
   ''' Turns every point (x, y) into (y, yy - x), one line at a time, with both values written with
   ''' four decimals.
   ''' </summary>
   Public Function rotateGCode(gcodesrc As String, yy As Double) As String
      Dim rxX As Regex = New Regex("X[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      Dim rxY As Regex = New Regex("Y[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      Dim matchmoveX As MatchCollection
      Dim matchmoveY As MatchCollection
      Dim tmpAxis As Double
      Dim sb As StringBuilder = New StringBuilder
      Dim tmpline As String
      For Each gc As String In gcodesrc.Split(New String() {vbCrLf}, StringSplitOptions.None)
         tmpline = gc
         matchmoveX = rxX.Matches(gc)
         For Each found As Match In matchmoveX.Cast(Of Match)().Reverse()
            tmpAxis = Convert.ToDouble(found.Groups(1).Value)
            ' Rewritten X words get the placeholder WWW rather than Y, so the Y pass below
            ' cannot match them again. With yy = 10, "X2 Y3" becomes "WWW8.0000 Y3", then
            ' "WWW8.0000 X3.0000", then "Y8.0000 X3.0000". As in moveGCode, each word is
            ' rewritten at its own index, last first.
            tmpline = tmpline.Remove(found.Index, found.Length).Insert(found.Index, "WWW" & (yy - tmpAxis).ToString("0.0000"))
         Next
         matchmoveY = rxY.Matches(tmpline)
         For Each found As Match In matchmoveY.Cast(Of Match)().Reverse()
            tmpAxis = Convert.ToDouble(found.Groups(1).Value)
            tmpline = tmpline.Remove(found.Index, found.Length).Insert(found.Index, "X" & tmpAxis.ToString("0.0000"))
         Next
         ' The placeholder becomes Y only after both passes, so no rotated X value is read as a Y.
         sb.Append(tmpline.Replace("WWW", "Y") & vbCrLf)
      Next
      Return sb.ToString()
   End Function

   ''' <summary>
   ''' Joins programs in order. The first non-blank source is copied whole except lines that are
   ''' exactly M05. From each later source only lines starting with an uppercase G and a number
   ''' below 4 are kept, so G0 to G3 moves are kept and headers such as G21 are dropped. A single
   ''' M05 closes the result.
   ''' </summary>
   Public Function joinGCode(gcodesrcs As String()) As String
      Dim cnt As Integer = 0
      Dim sb As StringBuilder = New StringBuilder
      Dim rx As Regex = New Regex("G[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      Dim m As Match
      For Each gc As String In gcodesrcs
         ' Blank entries do not advance cnt, so a leading empty string does not take the place of
         ' the first program.
         If gc.Trim() = "" Then Continue For
         For Each line As String In gc.Split(New String() {vbCrLf}, StringSplitOptions.None)
            If cnt = 0 AndAlso line.Trim() <> "M05" Then
               sb.Append(line & vbCrLf)
            Else
               If line.Trim <> "" AndAlso (line.Trim.Substring(0, 1) = "G") Then
                  m = rx.Match(line)
                  ' The matched word minus its G gives the number, so G01 gives 1 and is kept,
                  ' while G21 gives 21 and is dropped.
                  If (Convert.ToInt32(m.Value.Replace("G", "")) < 4) Then
                     sb.Append(line & vbCrLf)
                  End If
               End If
            End If
         Next
         cnt = cnt + 1
      Next
      sb.Append("M05" & vbCrLf)
      Return sb.ToString()
   End Function

   Public Sub BtnAddClick(sender As Object, e As EventArgs)
      openFileDialog.Title = "Open G-Code File"
      openFileDialog.Filter = "GCode Files (*.gcode, *.cnc, *.ncd)|*.gcode;*.cnc;*.ncd|All Files (*.*)|*.*"
      openFileDialog.FilterIndex = 1
      openFileDialog.Multiselect = True
      openFileDialog.ShowDialog()
      ' Paths already listed or no longer on disk are skipped, so each file is listed once.
      For Each filename As String In openFileDialog.FileNames
         If System.IO.File.Exists(filename) = True AndAlso lstHidden.Items.Contains(filename) = False Then
            lstHidden.Items.Add(filename)
            lstGcode.Items.Add(System.IO.Path.GetFileName(filename))
            If lstGcode.Items.Count > 0 Then
               btnRemove.Enabled = True
            End If
         End If
      Next
   End Sub
   
   Public Sub BtnRemoveClick(sender As Object, e As EventArgs)
      Dim index As Integer = lstGcode.SelectedIndex
      If index >= 0 Then
         ' Both lists lose the same index, which keeps them parallel.
         lstHidden.Items.RemoveAt(index)
         lstGcode.Items.RemoveAt(index)
         If lstGcode.Items.Count < 1 Then
            btnRemove.Enabled = False
         End If
         btnUp.Enabled = False
         btnDown.Enabled = False
      End If
      ' Selects the item that now sits at the removed position, or the new last one. Removing
      ' index 2 of three selects index 1, and emptying the list sets -1, which clears the
      ' selection.
      If index < 0 Then index = 0
      If index >= lstGcode.Items.Count Then index = index - 1
      lstGcode.SelectedIndex = index
   End Sub

   Public Sub BtnUpClick(sender As Object, e As EventArgs)
      Dim w As String = Nothing
      Dim i As Integer = lstGcode.SelectedIndex
      ' The check state is read before the move because removing and re-inserting the item clears
      ' it; SetItemChecked then restores it at the new index.
      Dim b As Boolean = lstGcode.GetItemChecked(i)

      If ( lstGcode.SelectedIndex < lstGcode.Items.Count ) And ( lstGcode.SelectedIndex > 0 ) Then
         w = lstHidden.Items(i).ToString
         lstHidden.Items.RemoveAt(i)
         lstHidden.Items.Insert((i - 1), w)
         w = lstGcode.Items(i).ToString
         lstGcode.Items.RemoveAt(i)
         lstGcode.Items.Insert((i - 1), w)
         lstGcode.SetItemChecked((i - 1), b)
         lstGcode.SelectedIndex = i-1
         If (i - 1) < 1 Then
            btnUp.Enabled = False
         End If
      End If
   End Sub
   
   Public Sub BtnDownClick(sender As Object, e As EventArgs) 
      Dim w As String = Nothing
      Dim i As Integer = lstGcode.SelectedIndex
      Dim b As Boolean = lstGcode.GetItemChecked(i)
      
      If ( i < (lstGcode.Items.Count - 1) ) And ( i >= 0 ) Then
         w = lstHidden.Items(i).ToString
         lstHidden.Items.RemoveAt(i)
         lstHidden.Items.Insert((i + 1), w)
         w = lstGcode.Items(i).ToString
         lstGcode.Items.RemoveAt(i)
         lstGcode.Items.Insert((i + 1), w)
         ' As in BtnUpClick, the check state travels with the moved item.
         lstGcode.SetItemChecked((i + 1), b)
         lstGcode.SelectedIndex = i+1
         If (i + 1) > (lstGcode.Items.Count - 1) Then
            btnDown.Enabled = False
         End If
      End If
   End Sub
   
   Public Sub BtnFeedClick(sender As Object, e As EventArgs)
      If lstGcode.SelectedIndex < 0 Then Exit Sub
      Dim filename As String = lstHidden.Items(lstGcode.SelectedIndex).ToString
      Dim gcodesrc As String = readGCode(filename)
      ' Works on the selected file, not on the checked ones, and takes the new feed from txFeed.
      Dim newFeed As Double = Convert.ToDouble(txFeed.Text)
      Dim rx As Regex = New Regex("F[\ \t]*([\-0-9\.]+)", RegexOptions.IgnoreCase)
      Dim found As Match = rx.Match(gcodesrc)
      ' A file with no F word is left as it is.
      If found.Success = False Then Exit Sub
      ' Only F words identical to the first one are rewritten. If F1500 comes first and the new
      ' feed is 800, every F1500 becomes F800.0000 while F300 and F15000 stay. The file is
      ' overwritten in place.
      writeGCode(filename, New Regex(Regex.Escape(found.Value) & "(?![0-9\.])").Replace(gcodesrc, "F" & newFeed.ToString("0.0000")))
   End Sub

   Public Sub LstGcodeSelectedIndexChanged(sender As Object, e As EventArgs)
      Dim index As Integer = lstGcode.SelectedIndex
      If index >= 0 Then
         ' Up and down are enabled only where a move is possible, so index 0 disables up and the
         ' last index disables down.
         btnUp.Enabled = index > 0
         btnDown.Enabled = index < lstGcode.Items.Count - 1
         ' Recomputes size and feed from the checked files, not from the newly selected one.
         updateGcodeSize()
      End If
   End Sub

   Private Sub BtnMoveClick(sender As Object, e As EventArgs)
      ' The loop bound is fixed when the loop starts, so prefixed files added during the loop are
      ' not moved again.
      For i As Integer = 0 To lstHidden.Items.Count - 1
         If lstGcode.GetItemChecked(i) = True Then
            Dim filename As String = lstHidden.Items(i).ToString
            Dim outputsrc As String = moveGCode(readGCode(filename), Convert.ToDouble(txMoveX.Text), Convert.ToDouble(txMoveY.Text))
            ' With a prefix the result goes to a new file beside the source, so part.nc with M_
            ' becomes M_part.nc. That file is added unchecked to both lists, unless it is listed
            ' already. Otherwise the source file is overwritten.
            If rdPrefix.Checked = True Then
               filename = filename.Replace(System.IO.Path.GetFileName(filename), txPrefix.Text & System.IO.Path.GetFileName(filename))
               If lstHidden.Items.Contains(filename) = False Then
                  lstHidden.Items.Add(filename)
                  lstGcode.Items.Add(System.IO.Path.GetFileName(filename))
               End If
            End If
            writeGCode(filename, outputsrc)
         End If
      Next
   End Sub

   Private Sub BtnRotateClick(sender As Object, e As EventArgs)
      Dim i As Integer
      Dim filename As String
      Dim gcodesrc As String
      Dim sz As gcSize
      Dim total_sz As gcSize = New gcSize(1000,0,1000,0)
      ' The first pass finds the combined extents of all checked files, so every file turns
      ' with the same yy and keeps its place relative to the others. yy = xmin + xmax, so the
      ' x range becomes the same y range: files spanning x 0 to 40 give yy = 40, and point
      ' (10, 5) becomes (5, 30).
      For i = 0 To lstHidden.Items.Count - 1
         If lstGcode.GetItemChecked(i) = True Then
            gcodesrc = readGCode(lstHidden.Items(i).ToString)
            sz = getGcodeSize(gcodesrc)
            If total_sz.xmin > sz.xmin Then total_sz.xmin = sz.xmin
            If total_sz.xmax < sz.xmax Then total_sz.xmax = sz.xmax
            If total_sz.ymin > sz.ymin Then total_sz.ymin = sz.ymin
            If total_sz.ymax < sz.ymax Then total_sz.ymax = sz.ymax
         End If
      Next
      ' The second pass uses the extents fixed by the first, so writing rotated files, or adding
      ' them to the lists, cannot change yy for later files.
      For i = 0 To lstHidden.Items.Count - 1
         If lstGcode.GetItemChecked(i) = True Then
            filename = lstHidden.Items(i).ToString
            gcodesrc = rotateGCode(readGCode(filename), total_sz.xmin + total_sz.xmax)
            ' Same prefix rule as BtnMoveClick: with a prefix the result goes to a new file listed
            ' unchecked; otherwise the source file is overwritten.
            If rdRPrefix.Checked = True Then
               filename = filename.Replace(System.IO.Path.GetFileName(filename), txRPrefix.Text & System.IO.Path.GetFileName(filename))
               If lstHidden.Items.Contains(filename) = False Then
                  lstHidden.Items.Add(filename)
                  lstGcode.Items.Add(System.IO.Path.GetFileName(filename))
               End If
            End If
            writeGCode(filename, gcodesrc)
         End If
      Next
   End Sub

   Private Sub BtnJoinClick(sender As Object, e As EventArgs)
      Dim i As Integer
      Dim filename As String
      Dim outputsrc As String
      ' Starts with one empty entry that joinGCode skips, so the first checked file becomes the
      ' source whose header is kept.
      Dim gcodesrcs As String() = New String() {""}
      For i = 0 To lstHidden.Items.Count - 1
         If lstGcode.GetItemChecked(i) = True Then
            filename = lstHidden.Items(i).ToString
            Array.Resize(Of String)(gcodesrcs, gcodesrcs.Length + 1)
            gcodesrcs(gcodesrcs.Length - 1) = readGCode(filename)
         End If
      Next
      outputsrc = joinGCode(gcodesrcs)
      saveFileDialog.Title = "Save jointed G-Code File"
      saveFileDialog.Filter = "GCode Files (*.gcode, *.cnc, *.ncd)|*.gcode;*.cnc;*.ncd|All Files (*.*)|*.*"
      saveFileDialog.FilterIndex = 1
      ' The join is built before the dialog and discarded on cancel; the saved file is then added
      ' unchecked, unless it is listed already.
      If saveFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
      filename = saveFileDialog.FileName
      If filename <> "" Then
         writeGCode(filename, outputsrc)
         If lstHidden.Items.Contains(filename) = False Then
            lstHidden.Items.Add(filename)
            lstGcode.Items.Add(System.IO.Path.GetFileName(filename))
         End If
      End If
   End Sub

   Private Sub LstGcodeDragDrop(sender As Object, e As DragEventArgs) 
      ' Same duplicate and existence check as BtnAddClick for each dropped path.
      Dim filepaths As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
      For Each filepath As String In filepaths
         If System.IO.File.Exists(filepath) = True AndAlso lstHidden.Items.Contains(filepath) = False Then
            lstHidden.Items.Add(filepath)
            lstGcode.Items.Add(System.IO.Path.GetFileName(filepath))
         End If
      Next
      btnRemove.Enabled = True
   End Sub

   Private Sub LstGcodeDragEnter(sender As Object, e As DragEventArgs)
      If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
         ' Only file drops show the copy cursor; other data is refused.
         e.Effect = DragDropEffects.Copy
      Else
         e.Effect = DragDropEffects.None
      End If
   End Sub

   ''' <summary>
   ''' Writes, for each checked file, a grid of x by y copies spaced by the combined extents of all
   ''' checked files, to a new file named like T3x2-part.nc. Counts come from txTileX and txTileY.
   ''' </summary>
   Private Sub BtnTileClick(sender As Object, e As EventArgs)
      Dim x As Integer = Convert.ToInt32(txTileX.Text)
      Dim y As Integer = Convert.ToInt32(txTileY.Text)
      Dim blockGcode As String() = New String(0) {}
      Dim i As Integer
      Dim filename As String
      Dim gcodesrc As String
      Dim sz As gcSize
      Dim total_sz As gcSize = New gcSize(1000,0,1000,0)
      Dim iX As Integer
      Dim iY As Integer
      For i = 0 To lstHidden.Items.Count - 1
         If lstGcode.GetItemChecked(i) = True Then
            gcodesrc = readGCode(lstHidden.Items(i).ToString)
            blockGcode(0) = gcodesrc
            sz = getGcodeSize(gcodesrc)
            If total_sz.xmin > sz.xmin Then total_sz.xmin = sz.xmin
            If total_sz.xmax < sz.xmax Then total_sz.xmax = sz.xmax
            If total_sz.ymin > sz.ymin Then total_sz.ymin = sz.ymin
            If total_sz.ymax < sz.ymax Then total_sz.ymax = sz.ymax
         End If
      Next
      For i = 0 To lstHidden.Items.Count - 1
         If lstGcode.GetItemChecked(i) = True Then
            filename = lstHidden.Items(i).ToString
            gcodesrc = readGCode(filename)
            ' The row holds x entries: the original at 0 and copies shifted by whole widths. With
            ' a width of 20 and x = 3, the offsets are 0, 20 and 40.
            Array.Resize(Of String)(blockGcode, x)
            blockGcode(0) = gcodesrc
            For iX = 1 To x - 1
               blockGcode(iX) = moveGCode(gcodesrc, (total_sz.xmax - total_sz.xmin) * iX, 0)
            Next
            ' Joining keeps the first copy's header and only the G0 to G3 moves of the others, so
            ' the row runs as one program ending in M05.
            gcodesrc = joinGCode(blockGcode)
            ' The joined row is then stacked y times by whole heights to form the grid.
            Array.Resize(Of String)(blockGcode, y)
            blockGcode(0) = gcodesrc
            For iY = 1 To y - 1
               blockGcode(iY) = moveGCode(gcodesrc, 0, (total_sz.ymax - total_sz.ymin) * iY)
            Next
            gcodesrc = joinGCode(blockGcode)

            ' The name carries the counts, so the same file tiled 3 by 2 twice reuses T3x2-part.nc
            ' and overwrites it without listing it twice.
            filename = filename.Replace(System.IO.Path.GetFileName(filename), "T" & x.ToString & "x" & y.ToString & "-" & System.IO.Path.GetFileName(filename))
            If lstHidden.Items.Contains(filename) = False Then
               lstHidden.Items.Add(filename)
               lstGcode.Items.Add(System.IO.Path.GetFileName(filename))
            End If
            writeGCode(filename, gcodesrc)
         End If
      Next
   End Sub
End Class
