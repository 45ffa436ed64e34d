' Each test opens Main in a new folder that stands in for drive C: (see README), whose
' C:\Windows\system32\ExplorerFrame.dll holds a flat bitmap of its own colour for each ID.
Public Class MainTests
    Implements IDisposable

    Private ReadOnly IDs As String() = {"280", "579", "577", "578", "581", "34560", "34569", "34575", "34581", "288"}
    Private ReadOnly Drive As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(Drive)
        Environment.CurrentDirectory = Drive
        Environment.SetEnvironmentVariable("windir", "C:\Windows")
        ' Prepends the stubs folder to PATH, using the Unix ':' separator, so that a command such
        ' as cmd is looked up there before the system folders.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs")) & ":" & Environment.GetEnvironmentVariable("PATH"))
        For i As Integer = 0 To 9
            ' Saves 280.bmp, 579.bmp and the rest into Drive, each filled with the colour of its
            ' position in IDs.
            Flat(Colour(i)).Save(IDs(i) & ".bmp", Imaging.ImageFormat.Bmp)
        Next
        ' Joining with ".bmp " and appending ".bmp" gives "280.bmp 579.bmp … 288.bmp", so tar
        ' receives all ten file names.
        Process.Start("tar", "-cf ExplorerFrame.tar " & String.Join(".bmp ", IDs) & ".bmp").WaitForExit()
        ' The current directory is Drive, so this backslashed name is resolved inside Drive; this
        ' is why the current directory is set first.
        File.Move("ExplorerFrame.tar", "C:\Windows\system32\ExplorerFrame.dll")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Moves out of Drive first, so the folder being deleted is not the current directory.
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(Drive, True)
    End Sub

    Private Function Colour(ByVal i As Integer) As Color
        ' The red channel grows by 20 per index, from 0 to 180, so each ID gets a distinct colour;
        ' index 3, for example, gives (60, 100, 200).
        Return Color.FromArgb(255, 20 * i, 100, 200)
    End Function

    Private Function Flat(ByVal Colour As Color) As Bitmap
        Dim BMP As New Bitmap(16, 16)
        Graphics.FromImage(BMP).Clear(Colour)
        Return BMP
    End Function

    Private Function Open() As Main
        Dim Form As New Main
        Form.Show()
        Return Form
    End Function

    Private Function Shown(ByVal Form As Main, ByVal Index As Integer) As Integer
        ' The source bitmaps are flat 16×16 images, so their centre pixel stands for the whole
        ' image.
        Return CType(Form.IL.Images(Index), Bitmap).GetPixel(8, 8).ToArgb
    End Function

    ' Runs Answer on the first dialog that the next action opens, from inside its modal loop.
    Private Sub OnDialog(ByVal Answer As Action(Of Form))
        Dim Tick As New Timer With {.Interval = 200}
        AddHandler Tick.Tick, Sub()
                                  ' ToList takes a copy, so closing a dialog inside Answer does
                                  ' not change the collection while it is being enumerated.
                                  For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList
                                      If Not TypeOf Dialog Is Main Then
                                          ' The timer is stopped before Answer runs, so only the
                                          ' first dialog found is answered.
                                          Tick.Stop()
                                          Answer(Dialog)
                                      End If
                                  Next
                              End Sub
        Tick.Start()
    End Sub

    <Fact>
    Public Sub LoadShowsEachItemsBitmapFromExplorerFrame()
        Using Form As Main = Open()
            For Each Item As ListViewItem In Form.lvItems.Items
                ' ToolTipText holds the item's ID, and its position in IDs selects the colour that
                ' the test wrote.
                Assert.Equal(Colour(Array.IndexOf(IDs, Item.ToolTipText)).ToArgb, Shown(Form, Item.ImageIndex))
            Next
        End Using
        ' These files are checked only after the form has been disposed.
        For Each Name As String In {"ExplorerFrame.dll", "exe.exe", "bat.bat"}
            Assert.True(File.Exists("C:\Windows\system32\W7NBC\" & Name), Name)
        Next
    End Sub

    <Fact>
    Public Sub RestorePutsTheOriginalBackIntoExplorerFrame()
        Dim Original As Integer = CType(Global.W7NBC.My.Resources.ResourceManager.GetObject("o577"), Bitmap).GetPixel(8, 8).ToArgb
        Using Form As Main = Open()
            ' Item 2 corresponds to ID 577, the third entry in IDs, which matches o577 and
            ' n577.bmp.
            Form.lvItems.Items(2).Selected = True
            Form.bRestoreOriginalBitmaps.PerformClick()
            Assert.Equal(Original, Shown(Form, 2))
        End Using
        Assert.True(File.Exists("C:\Windows\system32\W7NBC\n577.bmp"))
        Assert.Contains("BITMAP 577 n577.bmp", File.ReadAllText("C:\Windows\system32\W7NBC\bru.bru"))
        Using Form As Main = Open()
            Assert.Equal(Original, Shown(Form, 2))
            ' Item 3 keeps its test colour, showing that only the selected item was restored.
            Assert.Equal(Colour(3).ToArgb, Shown(Form, 3))
        End Using
    End Sub

    <Fact>
    Public Sub ChangePutsThePickedBitmapIntoExplorerFrame()
        Dim Picked As String = Path.Combine(Drive, "picked.bmp")
        Flat(Color.Gold).Save(Picked, Imaging.ImageFormat.Bmp)
        Using Form As Main = Open()
            Form.lvItems.Items(9).Selected = True
            Form.oBitmap.FileName = Picked
            ' The handler must be registered before the click, because PerformClick does not
            ' return until the modal dialog closes.
            OnDialog(Sub(Dialog) Dialog.AcceptButton.PerformClick())
            Form.bChangeSelectedBitmap.PerformClick()
            Assert.Equal(Color.Gold.ToArgb, Shown(Form, 9))
        End Using
        Using Form As Main = Open()
            Assert.Equal(Color.Gold.ToArgb, Shown(Form, 9))
        End Using
    End Sub

    <Fact>
    Public Sub ButtonsWithNoItemSelectedShowAnErrorAndWriteNothing()
        Using Form As Main = Open()
            ' The file list taken here is compared after both clicks to show that neither button
            ' wrote a file.
            Dim Before As String() = Directory.GetFiles(Drive)
            For Each Pair In {Tuple.Create(Form.bChangeSelectedBitmap, "Please select a bitmap to change!"), Tuple.Create(Form.bRestoreOriginalBitmaps, "Please select a bitmap to restore!")}
                Dim Message As String = Nothing
                OnDialog(Sub(Dialog)
                             ' Reads the dialog's non-public instance field named msgbox_text,
                             ' which holds its message, and then closes the dialog so that
                             ' PerformClick can return.
                             Message = CStr(Dialog.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog))
                             Dialog.Close()
                         End Sub)
                Pair.Item1.PerformClick()
                Assert.Equal(Pair.Item2, Message)
            Next
            Assert.Equal(Before, Directory.GetFiles(Drive))
        End Using
    End Sub
End Class
