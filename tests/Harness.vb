Imports System.IO
Imports System.Reflection
Imports GrapeCity.Win.ElTabelle
Imports FrmSK_DENP_DISP

''' <summary>
''' Runs the slip form as the program does, from the test output folder (the program's folder): the shipped
''' settings, a DENP.db made from the shipped schema and the test's rows, a real window under Xvfb.
''' Message boxes and dialogs that open are closed by a timer and handed back to the test.
''' </summary>
Friend Class Harness
    Implements IDisposable

    Public Shared ReadOnly CaptionFile As String = Path.Combine("INI", "SK_DENP_DISP_伝票表示.XML")
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Dialogs As New List(Of Form)
    Private ReadOnly mobjTimer As New Timer With {.Interval = 50}
    Private ReadOnly mlstSeen As New List(Of Form)
    Private mfrmMain As Form

    Public Sub New(ByVal ParamArray strRows() As String)
        File.Copy("初期設定.ORIG.XML", Path.Combine("INI", "NNS_初期設定.XML"), True)
        File.Delete(CaptionFile)
        If File.Exists("DENP.db") Then File.Delete("DENP.db")
        Using cnn As New Mono.Data.Sqlite.SqliteConnection("Data Source=DENP.db")
            cnn.Open()
            Using cmd = cnn.CreateCommand()
                cmd.CommandText = File.ReadAllText("schema.sql") & String.Join(";" & vbLf, strRows)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        AddHandler mobjTimer.Tick, AddressOf CloseDialogs
        mobjTimer.Start()
    End Sub

    ''' <summary>Sets one value in the settings file the program reads at start.</summary>
    Public Shared Sub Setting(ByVal strName As String, ByVal strValue As String)
        Dim strFile As String = Path.Combine("INI", "NNS_初期設定.XML")
        Dim doc = XDocument.Load(strFile)
        doc.Root.Element(strName).Value = strValue
        doc.Save(strFile)
    End Sub

    ''' <summary>Shows the form and returns once its Shown handler has run (or it has closed).</summary>
    Public Function Show(Of T As Form)(ByVal frm As T) As T
        Dim blnShown As Boolean = False
        mfrmMain = frm
        AddHandler frm.Shown, Sub() blnShown = True
        AddHandler frm.FormClosed, Sub() blnShown = True
        frm.Show()
        Pump(Function() blnShown)
        Return frm
    End Function

    ''' <summary>Presses a key on the form as the keyboard would (KeyPreview on).</summary>
    Public Sub Press(ByVal frm As Form, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {New KeyEventArgs(key)})
        Pump(Function() False, 300)
    End Sub

    ''' <summary>Raises the sheet's CellNotify for a button cell, as a click on it does.</summary>
    Public Sub Click(ByVal sheet As MultiRowSheet, ByVal intColumn As Integer, ByVal intMRow As Integer)
        Dim e = Activator.CreateInstance(GetType(MCellNotifyEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance,
                                         Nothing, New Object() {intColumn, intMRow}, Nothing)
        Dim handler = CType(GetType(MultiRowSheet).GetField("CellNotifyEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(sheet), [Delegate])
        handler.DynamicInvoke(sheet, e)
        Pump(Function() False, 300)
    End Sub

    Public Shared Function Cell(ByVal sheet As MultiRowSheet, ByVal intMRow As Integer, ByVal strName As String) As String
        Return CStr(sheet(intMRow, strName).Value)
    End Function

    Private Shared Sub Pump(ByVal fncDone As Func(Of Boolean), Optional ByVal intMs As Integer = 10000)
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do Until fncDone() OrElse sw.ElapsedMilliseconds > intMs
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Application.DoEvents()
    End Sub

    ' A dialog is closed on the tick after it was first seen, so its Shown handler has run.
    Private Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm Is mfrmMain OrElse Not frm.Visible Then Continue For
            If Not mlstSeen.Contains(frm) Then
                mlstSeen.Add(frm)
            ElseIf frm.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                frm.Close()
            Else
                Dialogs.Add(frm)
                frm.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mobjTimer.Stop()
        If mfrmMain IsNot Nothing AndAlso Not mfrmMain.IsDisposed Then mfrmMain.Close()
        Application.DoEvents()
    End Sub
End Class
