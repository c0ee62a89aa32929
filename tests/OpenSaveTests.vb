''' <summary>
''' Drives the Nx2set form through its Open and Save buttons against .set files in a temporary
''' folder. xUnit builds a new instance per test, so each test gets its own shown form and folder,
''' and Dispose removes both. OpenSet writes the input and clicks Open while a timer answers the
''' dialogs, counting message boxes in messageBoxes. The tests then check the form's controls by
''' name and the file that Save writes.
''' </summary>
Public Class OpenSaveTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As New Nx2set()
    ''' <summary>
    ''' Counts the dialogs closed through an OK button: the tests expect 0 for a good file and 1 for
    ''' a broken one.
    ''' </summary>
    Private messageBoxes As Integer

    Public Sub New()
        Directory.CreateDirectory(folder)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Looks only at the form's direct children, so nested controls are not found here.
    ''' </summary>
    Private Function Find(Of T As Control)(name As String) As T
        Return CType(form.Controls(name), T)
    End Function

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        ' Recursive and depth first: each child is followed by its own descendants, and the parent
        ' itself is left out.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ' Two escaped filters, lines ending in CR LF and indented with tabs, as the program reads them.
    Private Const SetText As String = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf &
        "<Settings><FilterChain>" & vbCrLf &
        vbTab & "&lt;filter name=&quot;FillBackground&quot; type=&quot;Effect&quot;&gt;" & vbCrLf &
        vbTab & vbTab & "&lt;baseFill&gt;70.0001802246094&lt;/baseFill&gt;" & vbCrLf &
        vbTab & vbTab & "&lt;value name=&quot;isPlus&quot;&gt;true&lt;/value&gt;" & vbCrLf &
        vbTab & "&lt;/filter&gt;" & vbCrLf &
        vbTab & "&lt;filter name=&quot;Mask&quot;&gt;   &lt;baseFill&gt;25&lt;/baseFill&gt;" & vbCrLf &
        vbTab & vbTab & "&lt;value name=&quot;isPlus&quot;&gt;false&lt;/value&gt;" & vbCrLf &
        vbTab & "&lt;/filter&gt;" & vbCrLf &
        "</FilterChain></Settings>" & vbCrLf

    ' Writes a .set file and opens it through the Open... button, answering the file dialog, and
    ' the message box if one comes, from a timer that ticks inside their modal loops.
    Private Sub OpenSet(contents As String)
        Dim setFile As String = Path.Combine(folder, "photo.set")
        File.WriteAllText(setFile, contents)
        Using answer As New Timer With {.Interval = 300}
            AddHandler answer.Tick,
                Sub()
                    ' The list is a snapshot, so a dialog closed by a click doesn't change the
                    ' collection being walked.
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                        Dim buttons = AllControls(dialog).OfType(Of Button)()
                        Dim ok As Button = buttons.FirstOrDefault(Function(b) b.Text = "OK")
                        ' A form with an OK button is taken as a message box. Any other form is
                        ' taken as the file dialog, whose focused control gets the full path.
                        If ok IsNot Nothing Then
                            messageBoxes += 1
                            ok.PerformClick()
                        Else
                            dialog.ActiveControl.Text = setFile
                            buttons.First(Function(b) b.Text = "Open").PerformClick()
                        End If
                    Next
                End Sub
            ' Started before the click because PerformClick only returns once the modal dialogs
            ' have closed.
            answer.Start()
            Find(Of Button)("btnOpen").PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub OpenInvertsTheMasksAndSaveWritesThem()
        ' Under Dutch settings, as the program's users run it, the file still gets a decimal point.
        Dim earlier As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-NL")
        Try
            OpenSet(SetText)
        Finally
            ' Restored in Finally so later tests don't run under Dutch settings.
            Threading.Thread.CurrentThread.CurrentCulture = earlier
        End Try
        ' The save name is the opened name with _INVERT added before the extension.
        Dim saveName As String = Path.Combine(folder, "photo_INVERT.set")
        Assert.Equal(saveName, Find(Of TextBox)("tbxSave").Text)
        Assert.Equal("Gereed!  Klik op Save...", Find(Of Label)("lblMelding").Text)
        Assert.True(Find(Of Button)("btnSave").Enabled)

        Find(Of Button)("btnSave").PerformClick()
        Dim saved As String = File.ReadAllText(saveName)
        Assert.StartsWith("<?xml version=""1.0"" encoding=""UTF-8""?><Settings><FilterChain>", saved)
        ' Expected inversions: 100 − 70.0001802246094 = 29.9998197753906 and 100 − 25 = 75, with
        ' each isPlus flipped. Rising indexes keep the filters in their original order.
        Dim order As Integer() = {saved.IndexOf("&lt;baseFill&gt;29.9998197753906&lt;/baseFill&gt;"),
                                  saved.IndexOf("isPlus&quot;&gt;false"),
                                  saved.IndexOf("&lt;baseFill&gt;75&lt;/baseFill&gt;"),
                                  saved.IndexOf("isPlus&quot;&gt;true")}
        ' A missing piece gives −1, which breaks the ascending order. order(0) > 0 also puts the
        ' first value after the header. The saved text is the failure message.
        Assert.True(order(0) > 0 AndAlso order.SequenceEqual(order.OrderBy(Function(i) i)), saved)
        Assert.Equal("Gereed! Open een NX 2 set-bestand", Find(Of Label)("lblMelding").Text)
        Assert.Equal(0, messageBoxes)
    End Sub

    <Fact>
    Public Sub SaveNeverOverwritesAnExistingFile()
        OpenSet(SetText)
        Dim saveName As String = Find(Of TextBox)("tbxSave").Text
        ' A file already sits at the save path before Save is clicked.
        File.WriteAllText(saveName, "earlier")

        Find(Of Button)("btnSave").PerformClick()
        Assert.Equal("earlier", File.ReadAllText(saveName))
        Assert.StartsWith("Niet opgeslagen! ", Find(Of Label)("lblMelding").Text)
        Assert.Equal(Color.Red, Find(Of Label)("lblMelding").ForeColor)
        ' Both controls stay enabled so another name can be entered.
        Assert.True(Find(Of Button)("btnSave").Enabled AndAlso Find(Of TextBox)("tbxSave").Enabled)
    End Sub

    <Fact>
    Public Sub OpenReportsAMissingClosingTag()
        ' Drops the closing baseFill tag of the second filter.
        OpenSet(SetText.Replace("25&lt;/baseFill&gt;", "25"))
        Assert.Equal(1, messageBoxes)
        Assert.True(Find(Of Button)("btnOpen").Enabled)
        Assert.False(Find(Of Button)("btnSave").Enabled)
        ' Only the input remains, so nothing was written.
        Assert.Equal({"photo.set"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)))
    End Sub
End Class
