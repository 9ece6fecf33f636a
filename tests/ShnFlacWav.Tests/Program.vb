''' <summary>
''' The program as a user starts it: its form is the My.Forms default instance, which view_output
''' and folder_tab_window read as the main form. Every test runs on it, one test at a time.
''' </summary>
Public Module Program

    ''' <summary>The folder the tests write their input into, under the HOME that tests/run sets.</summary>
    Public ReadOnly root As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "input")

    ''' <summary>The "from" folder of Setup Picks at the start, with two subfolders.</summary>
    Public ReadOnly from_folder As String = Path.Combine(root, "from")

    Private started As Boolean

    ''' <summary>work_folder as Load set it. The tests then point it at the program's build folder,
    ''' where the build puts the tools (the stand-ins of stubs/), since the test runner is the
    ''' process's executable here.</summary>
    Public loaded_work_folder As String

    ''' <summary>What Load put into the Setup boxes, before any test changed them.</summary>
    Public loaded_setup As String()

    ''' <summary>The program's My.Forms and My.Settings.</summary>
    Friend ReadOnly Property forms As Global.ShnFlacWav.My.MyProject.MyForms
        Get
            Return Global.ShnFlacWav.My.MyProject.Forms
        End Get
    End Property

    Friend ReadOnly Property settings As Global.ShnFlacWav.My.MySettings
        Get
            Return Global.ShnFlacWav.My.MySettings.Default
        End Get
    End Property

    Public Function main_form() As ShnFlacWavForm
        If Not started Then
            started = True
            Directory.CreateDirectory(Path.Combine(from_folder, "gd77-05-08"))
            Directory.CreateDirectory(Path.Combine(from_folder, "bd1990"))
            settings.setup_listbox1 = from_folder & vbTab
            settings.autodocument = "gd, ph"
            settings.setup_dgf_max = 2
            forms.ShnFlacWavForm.Show()
            Application.DoEvents()
            loaded_work_folder = forms.ShnFlacWavForm.work_folder
            loaded_setup = {forms.ShnFlacWavForm.autodocument.Text, forms.ShnFlacWavForm.dgf_max.Text, forms.ShnFlacWavForm.setup_ListBox1.Items(0)}
            forms.ShnFlacWavForm.work_folder = Path.GetDirectoryName(GetType(ShnFlacWavForm).Assembly.Location)
        End If
        Return forms.ShnFlacWavForm
    End Function

    ''' <summary>No box of the Test tab ticked, as a new user leaves them: every check runs.</summary>
    Public Sub untick_test_boxes(ByVal f As ShnFlacWavForm)
        For Each c As CheckBox In {f.test_flac, f.test_shn, f.test_ffp, f.test_md5, f.test_st5, f.test_mycs_ffp, f.test_mycs_md5}
            c.Checked = False
        Next
    End Sub

    ''' <summary>Sets lb_mode as the -lb switch does at the start (-1), or back to 0.</summary>
    Public Sub set_lb_mode(ByVal f As ShnFlacWavForm, ByVal value As Integer)
        GetType(ShnFlacWavForm).GetField("lb_mode", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, value)
    End Sub

    ''' <summary>A new empty folder under root.</summary>
    Public Function new_folder(ByVal name As String) As String
        Dim fld As String = Path.Combine(root, name)
        If Directory.Exists(fld) Then Directory.Delete(fld, True)
        Directory.CreateDirectory(fld)
        Return fld
    End Function

    ''' <summary>Calls a control's protected On... method, as a click of the user's would.</summary>
    Public Sub raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {args.GetType()}, Nothing).Invoke(target, New Object() {args})
    End Sub

    Public ReadOnly answers As New Queue(Of DialogResult)
    ''' <summary>The text of each message box answered, in turn.</summary>
    Public ReadOnly messages As New List(Of String)
    Private WithEvents box_timer As New Timer With {.Interval = 50}

    ''' <summary>Answers the next message boxes with these results, in turn.</summary>
    Public Sub answer_boxes(ByVal ParamArray results() As DialogResult)
        messages.Clear()
        For Each r As DialogResult In results
            answers.Enqueue(r)
        Next
        box_timer.Enabled = True
    End Sub

    Private Sub box_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles box_timer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso answers.Count > 0 Then
                messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = answers.Dequeue()
                Exit For
            End If
        Next
        If answers.Count = 0 Then box_timer.Enabled = False
    End Sub

End Module
