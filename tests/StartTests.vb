Imports System.Reflection
Imports VelteVan

' The programs' starts: VelteVan's table map, PIN, levels and Exit, NorroRel's login, FormMain's
' load and menu. Exit and Cancel end the whole program (End, Application.Exit), so those two run the program
' from its own entry point in a child process (Mono's csharp shell calling Child below) and watch it end.
' Level 97 and its tables B-961/B-962 are this file's own and are removed again.
<Collection("db")>
Public Class StartTests
    Public Sub New(db As Db)
    End Sub

    ' The numbers on the table map's buttons (a free table shows "Nomor" & vbCrLf & "n Person").
    Private Shared Function Shown(f As FormPenjualan) As List(Of String)
        Return f.PanelMeja.Controls.OfType(Of Button)().Select(Function(b) b.Text.Split({vbCrLf}, StringSplitOptions.None)(0)).OrderBy(Function(n) n).ToList()
    End Function

    Private Shared Function Numbers(level As String) As List(Of String)
        Return Pos.Rows("SELECT Nomor FROM Meja WHERE Level = @p1", level).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).OrderBy(Function(n) n).ToList()
    End Function

    <Fact>
    Public Sub Start_shows_the_first_levels_table_map()
        Using f = Pos.Open()
            Dim first = CStr(Pos.Rows("SELECT TOP 1 Level FROM Meja ORDER BY Level").Rows(0)(0))
            Assert.Equal(first, f.TextLevel.Text)
            Assert.NotEmpty(Shown(f))
            Assert.Equal(Numbers(first), Shown(f))
        End Using
    End Sub

    <Fact>
    Public Sub Table_warns_of_a_wrong_PIN_and_opens_the_guest_info_for_the_seeded_one()
        Using f = Pos.Open()
            Pos.FreeTable(Pos.Table1)
            Ui.Click(f, "ButtonLBatal")
            For Each c In "9090"
                Ui.Click(f, "ButtonL" & c)
            Next
            Dim start = Ui.Said.Count
            Ui.Answering(Sub() Pos.Press(Pos.TableButton(f, Pos.Table1)))
            Assert.Equal({"Cound not find the user or wrong password"}, Ui.Said.Skip(start))
            Assert.False(f.PanelInfoBaru.Visible)

            Pos.Login(f)
            Pos.Press(Pos.TableButton(f, Pos.Table1))
            Assert.True(f.PanelInfoBaru.Visible)
            Assert.Equal({Pos.Table1, "ADMIN"}, {f.ComboMejaBaru.Text, f.TextPICBaru.Text})
            Ui.Click(f, "ButtonCancelBaru")
        End Using
    End Sub

    <Fact>
    Public Sub Level_buttons_step_through_the_levels()
        Const Mine As String = "97"
        Pos.Exec("DELETE FROM Meja WHERE Meja_ID IN ('B-961', 'B-962')")
        Pos.Exec("INSERT INTO Meja VALUES ('B-961', '971', 2, 40, 60, 120, 90, @p1)", Mine)
        Pos.Exec("INSERT INTO Meja VALUES ('B-962', '972', 2, 200, 60, 120, 90, @p1)", Mine)
        Try
            Using f = Pos.Open()
                Dim levels = Pos.Rows("SELECT DISTINCT Level FROM Meja ORDER BY Level").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
                Dim walk As New List(Of String)
                For Each l In levels
                    Ui.Click(f, "ButtonLevelNext")
                    walk.Add(f.TextLevel.Text)
                    If f.TextLevel.Text = Mine Then Assert.Equal({"971", "972"}, Shown(f))
                Next
                Assert.Equal(levels.Skip(1).Append(levels(0)), walk)
                Ui.Click(f, "ButtonLevelPrev")
                Assert.Equal(levels.Last(), f.TextLevel.Text)
                Assert.Equal(Numbers(levels.Last()), Shown(f))
            End Using
        Finally
            Pos.Exec("DELETE FROM Meja WHERE Meja_ID IN ('B-961', 'B-962')")
        End Try
    End Sub

    <Fact>
    Public Sub Exit_ends_the_point_of_sale()
        Assert.Equal("clicked ButtonCloseLevel, exit 0", Ends("VelteVan", "FormPenjualan", "ButtonCloseLevel"))
    End Sub

    <Fact>
    Public Sub Cancel_on_the_login_ends_the_back_office()
        Assert.Equal("clicked ButtonBatal, exit 0", Ends("NorroRel", "FormLogin", "ButtonBatal"))
    End Sub

    ' Runs Child in a child process from the run folder: what it printed and its exit code, or "still running" after a minute.
    Private Shared Function Ends(program As String, form As String, button As String) As String
        Dim tests = New Uri(GetType(StartTests).Assembly.CodeBase).LocalPath
        Dim start As New ProcessStartInfo("csharp", "-r:""" & tests & """ -e ""Tests.StartTests.Child(\""" & program & "\"", \""" & form & "\"", \""" & button & "\"");""") With {.UseShellExecute = False, .WorkingDirectory = Db.RunFolder}
        start.EnvironmentVariables("MONO_PATH") = Path.GetDirectoryName(tests)
        start.RedirectStandardOutput = True
        Using child = Process.Start(start)
            Dim said = child.StandardOutput.ReadToEndAsync()
            If Not child.WaitForExit(60000) Then child.Kill() : Return "still running"
            Return said.Result.Trim() & ", exit " & child.ExitCode
        End Using
    End Function

    ' In the child: starts the program by its entry point and clicks the button once the form shows;
    ' exit code 3 when the program's message loop returns without the program ending itself.
    Public Shared Sub Child(program As String, form As String, button As String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = form AndAlso x.Visible)
                               If f Is Nothing Then Return
                               t.Stop()
                               Console.WriteLine("clicked " & button)
                               Ui.Click(f, button)
                           End Sub
        t.Start()
        Assembly.Load(program).EntryPoint.Invoke(Nothing, {New String() {}})
        Environment.Exit(3)
    End Sub

    ' The message boxes an action shows, each closed as it comes.
    Private Shared Function Boxes(action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Ui.Answering(action, other:=Sub(box)
                                        seen.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                                        box.Close()
                                    End Sub)
        Return seen
    End Function

    <Fact>
    Public Sub Login_warns_of_each_missing_or_wrong_entry_and_takes_the_seeded_user()
        Dim login As New NorroRel.FormLogin(SyncData.Main())
        login.Show()
        For Each c In {("", "1234", "Username can't be empty"), ("ADMIN", "", "Password can't be empty"), ("ADMIN", "4321", "Can't find your username/password")}
            login.TextUsername.Text = c.Item1
            login.TextPassword.Text = c.Item2
            Assert.Equal({c.Item3}, Boxes(Sub() Ui.Click(login, "ButtonMasuk")))
        Next
        login.TextUsername.Text = "ADMIN"
        login.TextPassword.Text = "1234"
        Assert.Empty(Boxes(Sub() Ui.Click(login, "ButtonMasuk")))
        Assert.True(login.IsDisposed)
        Assert.Equal({"B-001", "ADMIN", "ADMIN", "ADMIN"}, {login.KaryawanID, login.nama, login.level, login.user})
    End Sub

    <Fact>
    Public Sub Main_load_logs_in_and_fills_the_user_and_the_report_viewer()
        Using m As New NorroRel.FormMain
            Ui.Answering(Sub() m.Show(), other:=Sub(login)
                                                     CType(login, NorroRel.FormLogin).TextUsername.Text = "ADMIN"
                                                     CType(login, NorroRel.FormLogin).TextPassword.Text = "1234"
                                                     Ui.Click(login, "ButtonMasuk")
                                                 End Sub)
            Assert.Equal({"ADMIN", "B-001", "ADMIN", "ADMIN"}, {m.userLevel.level, m.userLevel.PegawaiID, m.userLevel.nama, m.userLevel.user})
            Assert.Equal({1, 1}, {m.userLevel.Data, m.userLevel.Kasir})
            Assert.NotNull(m.frmPrint)
            Assert.Equal("NorroRel - ADMIN", m.Text)
            m.conn.Close()
            m.conn_temp.Close()
        End Using
    End Sub

    ' Each item opens "Form" & its name without "Menu", or, on the Reports menu, a FormReportFilter titled as
    ' the item (answered Cancel). conn_temp is opened as FormMain's Load opens it; Mono hands an exception in a
    ' form's Load to Application.ThreadException rather than to the caller of Show.
    <Fact>
    Public Sub Every_menu_item_opens_its_form()
        Dim m = SyncData.Main()
        If m.conn_temp Is Nothing Then m.conn_temp = New ADODB.Connection With {.ConnectionString = "DSN=OTemp"} : m.conn_temp.Open()
        Dim items = m.MenuStrip1.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(top) top.DropDownItems.OfType(Of ToolStripMenuItem)()).ToList()
        Dim wrong As New List(Of String)
        Dim current As String = Nothing
        Dim thrown As Threading.ThreadExceptionEventHandler = Sub(s, e) wrong.Add(current & " threw " & e.Exception.ToString())
        AddHandler Application.ThreadException, thrown
        Try
            For Each item In items
                current = item.Name
                Dim before = Application.OpenForms.Cast(Of Form)().ToList()
                Dim opened As String = Nothing
                Ui.Answering(Sub() item.PerformClick(), other:=Sub(d)
                                                                   opened = d.GetType().Name & " " & d.Text
                                                                   d.DialogResult = DialogResult.Cancel
                                                               End Sub)
                Dim shown = Application.OpenForms.Cast(Of Form)().Except(before).ToList()
                If opened Is Nothing AndAlso shown.Count = 1 Then opened = shown(0).GetType().Name
                shown.ForEach(Sub(f) f.Dispose())
                If opened <> "Form" & item.Name.Substring(4) AndAlso opened <> "FormReportFilter " & item.Text Then wrong.Add(item.Name & " opened " & If(opened, "nothing"))
            Next
        Finally
            RemoveHandler Application.ThreadException, thrown
        End Try
        Assert.Equal(29, items.Count)
        Assert.Empty(wrong)
    End Sub
End Class
