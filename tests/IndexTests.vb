''' <summary>
''' Drives the whole program from start-up through TestEnv: every test runs on the shared UI thread,
''' and StartProgram returns early once g_IndexForm exists. The index window is therefore built by
''' whichever test runs first and is then reused, with its tree and browser state, by the tests that
''' follow. Each test acts only through the window's buttons, tree nodes and menu items.
''' </summary>
Public Class IndexTests

    <Fact>
    Public Sub StartShowsIndexWindowWithFirstSectionAndLayout()
        TestEnv.Ui(Sub()
                       TestEnv.StartProgram()
                       Dim root = g_IndexForm.TreeView1.Nodes(0)
                       Assert.Equal("创造人生奇迹", root.Text)
                       Assert.Equal(3, root.Nodes.Count)
                       ' The first section's first page is expected from a file written under the
                       ' temp folder, not from a packaged path.
                       Assert.EndsWith("temp\czqj\01.html", g_IndexForm.UCiexplorer1.AxWebBrowser1.LocationURL)
                       Assert.NotNull(g_ReadMainForm)
                       Assert.NotNull(g_MemoryMainForm)
                       ' The control's name is the assertion message, so a failure names the
                       ' control that is hidden, disabled or zero-width.
                       For Each c As Control In New Control() {g_IndexForm.PicBTread, g_IndexForm.PicBTmemory, g_IndexForm.PicBoard, g_IndexForm.PicBT1, g_IndexForm.PicBT7, g_IndexForm.PicBTmin, g_IndexForm.PicBTclose, g_IndexForm.TreeView1, g_IndexForm.UCiexplorer1, g_IndexForm.PicLogo, g_IndexForm.PicBTrelax}
                           Assert.True(c.Visible And c.Enabled And c.Width > 0, c.Name)
                       Next
                       Assert.Equal(New Size(1024, 768), g_IndexForm.Size)
                       Assert.Equal("背景音乐开关", g_IndexForm.MenuItem2.Text)
                       Assert.True(g_IndexForm.MenuItem5.Visible And g_IndexForm.MenuItem5.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub LeftButtonAndTreeNodeOpenTheirPageUnderTemp()
        TestEnv.Ui(Sub()
                       TestEnv.StartProgram()
                       ' PicBT2 swaps the tree for another section, one whose root has 12
                       ' children.
                       TestEnv.Click(g_IndexForm.PicBT2)
                       Assert.Equal(12, g_IndexForm.TreeView1.Nodes(0).Nodes.Count)
                       ' Selecting the second child (index 1) should open that section's 02.html,
                       ' so child n maps to page n + 1.
                       g_IndexForm.TreeView1.SelectedNode = g_IndexForm.TreeView1.Nodes(0).Nodes(1)
                       Dim page = Path.Combine(Application.StartupPath, "temp", "sdyl", "02.html")
                       Assert.True(File.Exists(page))
                       Assert.EndsWith("temp\sdyl\02.html", g_IndexForm.UCiexplorer1.AxWebBrowser1.LocationURL)
                   End Sub)
    End Sub

    <Fact>
    Public Sub WebLinkMenuItemsSendTheirAddressesToNewWindows()
        TestEnv.Ui(Sub()
                       TestEnv.StartProgram()
                       g_IndexForm.MenuItem4.PerformClick()
                       g_IndexForm.MenuItem1.PerformClick()
                       ' The two menu items are not paired with their addresses; the test only
                       ' needs exactly one open form titled with each address, and Single fails on
                       ' none or on two.
                       For Each url In {g_HttpWebSite & "/?soft", g_HttpWebSite & "/clientVisite/onlineTalkQQ1.html"}
                           Dim w = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = url)
                           Assert.True(w.Visible)
                           ' Closing here keeps these windows from being found by later tests that
                           ' scan Application.OpenForms.
                           w.Close()
                       Next
                   End Sub)
    End Sub
End Class
