Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Xml.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs mfrmMENU as the program does, in a fresh copy of the build folder (INI/, IMAGE/, USER/, X.exe):
''' shows it, raises its keys and clicks, and answers the dialogs it opens. Each dialog is recorded in
''' Dialogs ("title|labels" or a message box's text), then answered by the next queued answer or closed.
''' </summary>
Public Class MenuRun
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "menu1024-" & Guid.NewGuid().ToString("N"))
    Public Menu As Menu1024.mfrmMENU
    Public ReadOnly Dialogs As New List(Of String)
    Private ReadOnly mAnswers As New Queue(Of Action(Of Form))
    Private WithEvents mTimer As New Timer With {.Interval = 100}

    Public Sub New()
        Dim strBase As String = AppDomain.CurrentDomain.BaseDirectory
        For Each strFile As String In Directory.GetFiles(strBase, "*", SearchOption.AllDirectories)
            Dim strTo As String = Path.Combine(Folder, strFile.Substring(strBase.Length).TrimStart("/"c))
            Directory.CreateDirectory(Path.GetDirectoryName(strTo))
            File.Copy(strFile, strTo)
        Next
        Directory.CreateDirectory(Path.Combine(Folder, "LOG"))
        Directory.SetCurrentDirectory(Folder)
    End Sub

    ''' <summary>Sets one field of INI/初期設定.xml.</summary>
    Public Sub Setting(ByVal strName As String, ByVal strValue As String)
        Dim doc As XDocument = XDocument.Load("INI/初期設定.xml")
        doc.Root.Element(strName).Value = strValue
        doc.Save("INI/初期設定.xml")
    End Sub

    Public Function Setting(ByVal strName As String) As String
        Return XDocument.Load("INI/初期設定.xml").Root.Element(strName).Value
    End Function

    Public Sub Start()
        Menu = New Menu1024.mfrmMENU
        mTimer.Start()
        Menu.Show()
        Pump()
    End Sub

    Public Sub Pump(Optional ByVal intMs As Integer = 500)
        Dim dtmEnd As Date = Now.AddMilliseconds(intMs)
        Do While Now < dtmEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Pumps until the condition holds, for at most 20 seconds.</summary>
    Public Function PumpUntil(ByVal cond As Func(Of Boolean)) As Boolean
        Dim dtmEnd As Date = Now.AddSeconds(20)
        Do Until cond() OrElse Now > dtmEnd
            Pump(50)
        Loop
        Return cond()
    End Function

    ''' <summary>The next dialog gets this answer instead of being closed.</summary>
    Public Sub Answer(ByVal answer As Action(Of Form))
        mAnswers.Enqueue(answer)
    End Sub

    ''' <summary>An answer that types the text into the dialog (or picks the list row with that code) and accepts it.</summary>
    Public Shared Function Accept(ByVal strText As String) As Action(Of Form)
        Return Sub(dlg As Form)
                   Dim lvw As ListView = Find(Of ListView)(dlg).FirstOrDefault()
                   If lvw Is Nothing Then
                       Find(Of TextBox)(dlg).First().Text = strText
                   Else
                       lvw.SelectedItems.Clear()
                       lvw.Items.Cast(Of ListViewItem).First(Function(row) row.Text = strText).Selected = True
                   End If
                   CType(dlg.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    Private Shared mKeys As Process

    ''' <summary>An answer that points at the dialog and presses these keys on it with xdotool ("9 9 Return"), as a user
    ''' would. The dialog is left to the keys until a second after the last.</summary>
    Public Shared Function Keyboard(ByVal strKeys As String) As Action(Of Form)
        Return Sub(dlg As Form) mKeys = Process.Start(New ProcessStartInfo("xdotool", "mousemove --window " & dlg.Handle.ToInt64() & " 5 5 sleep 0.3 key --delay 100 " & strKeys) With {.UseShellExecute = False})
    End Function

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        Dim dlg As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dlg Is Nothing OrElse mKeys IsNot Nothing AndAlso Not (mKeys.HasExited AndAlso Now > mKeys.ExitTime.AddSeconds(1)) Then
            Exit Sub
        End If
        mTimer.Stop()
        Dim fldText As FieldInfo = dlg.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If fldText IsNot Nothing Then
            Dialogs.Add(CStr(fldText.GetValue(dlg)))
            dlg.Close()
        Else
            Dialogs.Add(dlg.Text & "|" & String.Join("|", Find(Of Label)(dlg).Select(Function(lbl) lbl.Text)))
            If mAnswers.Count > 0 Then
                mAnswers.Dequeue()(dlg)
            Else
                dlg.Close()
            End If
        End If
        mTimer.Start()
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is T, {CType(c, T)}, Find(Of T)(c)))
    End Function

    Public Function Ctl(Of T As Control)(ByVal strName As String) As T
        Return CType(Menu.Controls.Find(strName, True)(0), T)
    End Function

    Public ReadOnly Property Head As String()
        Get
            Return Ctl(Of cntHaedPanel.cntHeadPanel)("CntHeadPanelMenu").mcntHP_NAME
        End Get
    End Property

    ''' <summary>The texts of item buttons 1 to 24.</summary>
    Public ReadOnly Property Items As String()
        Get
            Return Enumerable.Range(1, 24).Select(Function(i) Ctl(Of Button)("btnItem" & Format(i, "00")).Text).ToArray()
        End Get
    End Property

    Public ReadOnly Property Tabs As String()
        Get
            Return Enumerable.Range(1, 12).Select(Function(i) Ctl(Of Button)("btntag" & Format(i, "00")).Text).ToArray()
        End Get
    End Property

    ''' <summary>Presses a key on the menu (KeyPreview passes it to the form), or on one of its controls.</summary>
    Public Sub Key(ByVal k As Keys, Optional ByVal strControl As String = Nothing)
        Dim target As Control = If(strControl Is Nothing, CType(Menu, Control), Ctl(Of Control)(strControl))
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {New KeyEventArgs(k)})
        Pump(200)
    End Sub

    ''' <summary>Types a number into the number box and presses Enter.</summary>
    Public Sub Number(ByVal strNo As String)
        Ctl(Of TextBox)("NnsTextBox1").Text = strNo
        Key(Keys.Enter, "NnsTextBox1")
    End Sub

    Public Sub Click(ByVal strButton As String)
        Ctl(Of Button)(strButton).PerformClick()
        Pump(200)
    End Sub

    Public Function LastRun() As XElement
        Using sr As New StreamReader("INI/ExecMenu.xml", System.Text.Encoding.GetEncoding("Shift_JIS"))
            Return XDocument.Load(sr).Root
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Pump(100)
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
