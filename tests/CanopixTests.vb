''' <summary>
''' Each test starts the real Canopix form as the program does (My.MyApplication.OnCreateMainForm)
''' and works its controls by name.
''' </summary>
Public Class CanopixTests
    Implements IDisposable

    Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private ReadOnly f As Form

    Public Sub New()
        ' The application class is looked up by name in the form's assembly and created with
        ' nonPublic set to True, so a constructor that isn't public can still be used.
        Dim start As Type = GetType(Global.Canopix.Canopix).Assembly.GetType("Canopix.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(start, True)
        ' OnCreateMainForm is what fills MainForm, so it must run before the property is read;
        ' read earlier, MainForm would be Nothing and Show would fail.
        start.GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        f = start.GetProperty("MainForm", Hidden).GetValue(app)
        ' Showing makes the main form a visible open form, which ClickAndAnswer then skips by
        ' reference when it looks for the dialog.
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit builds a new instance for each test and disposes it afterwards, so each test gets
        ' a fresh form and leaves none open for the next one's dialog search.
        f.Dispose()
    End Sub

    Private Function Ctl(Of T As Control)(name As String) As T
        ' Find searches nested containers too; an unknown name throws on index 0, and a control of
        ' another type fails the cast.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Clicks a button that opens a modal box, and hands the box to answer once it shows.</summary>
    Private Sub ClickAndAnswer(button As String, answer As Action(Of Form))
        ' Tick fires on the UI thread through the message loop the modal box runs, so the handler
        ' reaches the box while PerformClick is still blocked inside it.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' If nothing but the main form is visible yet, the handler
                                   ' returns and tries again 100 ms later.
                                   Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o IsNot f AndAlso o.Visible)
                                   If box Is Nothing Then Return
                                   ' Stopping before answering means the box gets only one answer,
                                   ' even if closing it takes longer than a tick.
                                   t.Stop()
                                   answer(box)
                               End Sub
            ' The timer must start before the click, because the click returns only after the box
            ' has closed.
            t.Start()
            Ctl(Of Button)(button).PerformClick()
        End Using
    End Sub

    ''' <summary>Clicks "generate picture(s)" in a new current folder; returns the pictures by file name.</summary>
    Private Function Generate() As Dictionary(Of String, Bitmap)
        ' A folder with a random name gives each call an empty folder, so every file found there
        ' came from this click.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Dim before As String = IO.Directory.GetCurrentDirectory()
        ' The click writes its pictures into the current directory. That setting is shared by the
        ' whole process, so Finally restores it even when the click throws.
        IO.Directory.SetCurrentDirectory(folder)
        Try
            Ctl(Of Button)("btngen").PerformClick()
        Finally
            IO.Directory.SetCurrentDirectory(before)
        End Try
        ' File names can't repeat within one folder, so the dictionary can't hit a duplicate key.
        ' Sorting puts suffix a before b.
        Dim pictures = IO.Directory.GetFiles(folder).OrderBy(Function(p) p).ToDictionary(
            Function(p) IO.Path.GetFileName(p), Function(p) New Bitmap(p))
        IO.Directory.Delete(folder, True)
        Return pictures
    End Function

    ''' <summary>
    ''' Fully transparent pixels are skipped, so the set holds only colours actually painted.
    ''' </summary>
    Private Shared Function Colours(picture As Bitmap) As HashSet(Of Integer)
        Dim found As New HashSet(Of Integer)
        For y = 0 To picture.Height - 1
            For x = 0 To picture.Width - 1
                Dim c As Color = picture.GetPixel(x, y)
                If c.A > 0 Then found.Add(c.ToArgb())
            Next
        Next
        Return found
    End Function

    <Fact>
    Public Sub StartShowsTheDefaults()
        Assert.IsType(Of Global.Canopix.Canopix)(f)
        Assert.Equal("Canopix", f.Text)
        Assert.Equal(1D, Ctl(Of NumericUpDown)("numnb").Value)
        Assert.Equal(1D, Ctl(Of NumericUpDown)("numisf").Value)
        Assert.Equal(56D, Ctl(Of NumericUpDown)("numangle").Value)
        Assert.Equal(1.01D, Math.Round(Ctl(Of NumericUpDown)("numeladp").Value, 2))
        Assert.Equal(0D, Ctl(Of NumericUpDown)("numpente").Value)
        Assert.Equal(0D, Ctl(Of NumericUpDown)("numpct").Value)
        Assert.True(Ctl(Of RadioButton)("selvertic").Checked)
        Assert.Equal(Color.SkyBlue, Ctl(Of Button)("btnciel").BackColor)
        Assert.Equal(Color.Green, Ctl(Of Button)("btnveg").BackColor)
        Assert.Equal(Color.Brown, Ctl(Of Button)("btnsol").BackColor)
    End Sub

    <Fact>
    Public Sub GenerateSavesEachPictureInTheFolderNamedFromTheInputs()
        ' With two pictures, the names share one stem and end in a and b.
        Ctl(Of NumericUpDown)("numnb").Value = 2
        Dim pictures = Generate()
        ' The stem comes from the inputs: slope 0 gives V001056, and slope 30 later gives V301056.
        Assert.Equal({"V001056a.png", "V001056b.png"}, pictures.Keys)
        ' Square, at the size field's value, even where the platform scaled the picture box.
        Dim side As Integer = Ctl(Of NumericUpDown)("numtaille").Value
        Dim picture As Bitmap = pictures("V001056a.png")
        Assert.Equal(New Size(side, side), picture.Size)
        ' Level ground in vertical viewing: sky and vegetation, no soil.
        Assert.Equal(New HashSet(Of Integer)({Color.SkyBlue.ToArgb(), Color.Green.ToArgb()}), Colours(picture))
        Assert.Equal(picture.Size, Ctl(Of PictureBox)("img").Image.Size)
    End Sub

    <Fact>
    Public Sub GeneratedPixelsFollowLaiSlopeViewingAndColours()
        Ctl(Of NumericUpDown)("numtaille").Value = 200
        ' No leaves: every pixel inside the circle is sky.
        Ctl(Of NumericUpDown)("numisf").Value = 0
        Assert.Equal(New HashSet(Of Integer)({Color.SkyBlue.ToArgb()}), Colours(Generate()("V000056a.png")))

        ' A slope in vertical viewing shows soil, in the colour set on its button as the dialog would.
        Ctl(Of NumericUpDown)("numisf").Value = 1
        Ctl(Of NumericUpDown)("numpente").Value = 30
        Ctl(Of Button)("btnsol").BackColor = Color.Gold
        Assert.Contains(Color.Gold.ToArgb(), Colours(Generate()("V301056a.png")))

        ' Normal viewing never paints soil, and names the file with N.
        Ctl(Of RadioButton)("selnorm").Checked = True
        Dim normal As HashSet(Of Integer) = Colours(Generate()("N301056a.png"))
        Assert.DoesNotContain(Color.Gold.ToArgb(), normal)
        Assert.Contains(Color.Green.ToArgb(), normal)
    End Sub

    <Fact>
    Public Sub LeafAngleSetsEladpAndEladpArrowsStepTheAngle()
        Dim mla = Ctl(Of NumericUpDown)("numangle"), eladp = Ctl(Of NumericUpDown)("numeladp")
        ' Each case gives an angle, the decimal places eladp must switch to, and its rounded
        ' value. A smaller angle gives a larger value with fewer places, and 0 gives 99999.
        Dim cases As (Angle As Decimal, Places As Integer, Shown As Decimal)() = {(30D, 2, 2.73D), (5D, 1, 16.2D), (0D, 0, 99999D)}
        For Each c In cases
            mla.Value = c.Angle
            Assert.Equal(c.Places, eladp.DecimalPlaces)
            Assert.Equal(c.Shown, Math.Round(eladp.Value, c.Places))
        Next

        mla.Value = 56
        ' The eladp arrows step the angle the other way: up takes 56 to 55 and eladp to 1.05, and
        ' down brings the angle back to 56.
        eladp.UpButton()
        Assert.Equal(55D, mla.Value)
        Assert.Equal(1.05D, Math.Round(eladp.Value, 2))
        eladp.DownButton()
        Assert.Equal(56D, mla.Value)
    End Sub

    <Fact>
    Public Sub SlopeInDegreesAndPercentFollowEachOther()
        Dim degrees = Ctl(Of NumericUpDown)("numpente"), percent = Ctl(Of NumericUpDown)("numpct")
        degrees.Value = 45
        ' tan 45° = 1, which is 100 %. Going back, atan(0.5) ≈ 26.57°, which rounds to 26.6.
        Assert.Equal(100D, Math.Round(percent.Value, 1))
        percent.Value = 50
        Assert.Equal(26.6D, Math.Round(degrees.Value, 1))
    End Sub

    <Fact>
    Public Sub SizeFieldAndWindowFollowEachOther()
        Dim size = Ctl(Of NumericUpDown)("numtaille"), img = Ctl(Of PictureBox)("img")
        size.Value = 300
        Assert.Equal(New Size(300, 300), img.Size)
        ' With the picture at 300, the window is 175 wider and 240 taller than it.
        Assert.Equal(New Size(475, 540), f.Size)

        ' The picture stays square and fits the narrower side.
        f.Size = New Size(700, 800)
        ' Subtracting those margins from 700 × 800 leaves 525 × 560, and the square takes the
        ' smaller side, 525.
        Assert.Equal(New Size(525, 525), img.Size)
        Assert.Equal(525D, size.Value)

        ' Too small a window is held at 375 × 540.
        f.Size = New Size(300, 400)
        Assert.Equal(New Size(375, 540), f.Size)
        ' At the 375 × 540 floor, the margins leave 200 × 300, so the size field drops to 200.
        Assert.Equal(200D, size.Value)
    End Sub

    <Fact>
    Public Sub ColourButtonsTakeTheColourChosenInTheDialog()
        ' The dialog opens on black; OK takes it, on each of the three buttons.
        For Each name In {"btnciel", "btnveg", "btnsol"}
            ClickAndAnswer(name, Sub(box) box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
            Assert.Equal(Color.Black.ToArgb(), Ctl(Of Button)(name).BackColor.ToArgb())
        Next

        ' Brown is set first so that a Cancel that left Black in place would fail the check.
        Ctl(Of Button)("btnsol").BackColor = Color.Brown
        ClickAndAnswer("btnsol", Sub(box) box.Controls.OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick())
        Assert.Equal(Color.Brown, Ctl(Of Button)("btnsol").BackColor)
    End Sub

    <Fact>
    Public Sub AboutShowsProductVersionCopyrightAndDescription()
        Dim shown As String = Nothing
        ClickAndAnswer("btnaprop", Sub(box)
                                       ' Mono's message box keeps its text in this field.
                                       shown = box.GetType().GetField("msgbox_text", Hidden).GetValue(box)
                                       box.Close()
                                   End Sub)
        Dim lines As String() = shown.Split({ControlChars.NewLine}, StringSplitOptions.None)
        Assert.Equal("Canopix 1.0.0.0", lines(0))
        Assert.Equal("© 2026 Canopix", lines(1))
        Assert.StartsWith("Simulates hemispherical canopy pictures", lines(2))
    End Sub

End Class
