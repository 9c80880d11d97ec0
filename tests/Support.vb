Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal boxes while a test runs, in order, so that none waits for a person.
''' A box that comes when no answer is left is closed, and noted in Seen like every other.
''' </summary>
Public Class Modal
    Implements IDisposable

    Private ReadOnly queAnswers As New Queue(Of Action(Of Form))
    Private WithEvents tmrPoll As New Timer With {.Interval = 50}
    ''' <summary>Title and text of each box, in the order they came.</summary>
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(ParamArray answers() As Action(Of Form))
        For Each answer In answers
            queAnswers.Enqueue(answer)
        Next
        tmrPoll.Start()
    End Sub

    ''' <summary>Presses the button whose caption, without its access key mark, is strCaption.</summary>
    Public Shared Function Click(strCaption As String) As Action(Of Form)
        Return Sub(frm)
                   Dim btn = FindButton(frm, strCaption)
                   If btn Is Nothing Then frm.Close() Else btn.PerformClick()
               End Sub
    End Function

    ''' <summary>Types strText into the name box of frmInputName and presses OK.</summary>
    Public Shared Function Type(strText As String) As Action(Of Form)
        Return Sub(frm)
                   DirectCast(frm, frmInputName).txtName.Text = strText
                   DirectCast(frm, frmInputName).cmdOK.PerformClick()
               End Sub
    End Function

    Private Shared Function FindButton(ctl As Control, strCaption As String) As Button
        For Each child As Control In ctl.Controls
            If TypeOf child Is Button AndAlso child.Text.Replace("&", "") = strCaption Then Return child
            Dim found = FindButton(child, strCaption)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Sub tmrPoll_Tick(sender As Object, e As EventArgs) Handles tmrPoll.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).Reverse()
            If frm.Visible AndAlso frm.Modal Then
                Dim fldText = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(frm.Text & ": " & If(fldText Is Nothing, "", CStr(fldText.GetValue(frm))))
                If queAnswers.Count > 0 Then queAnswers.Dequeue()(frm) Else frm.Close()
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrPoll.Stop()
        tmrPoll.Dispose()
    End Sub
End Class

''' <summary>Puts the program behind its registration check, on a database of its own making.</summary>
Public Module TestDB
    Public ReadOnly strAppDir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>A new default database, as ConnectDB's "No" makes it, at the current version.</summary>
    Public Sub Fresh()
        cnSQLite.Close()
        SQLiteConnection.ClearAllPools()
        File.Delete(Path.Combine(strAppDir, "WELLANIX.sqlite3"))
        WELLANIX.My.MySettings.Default.DB_Loc = ""
        Using New Modal(Modal.Click("No"))
            ConnectDB()
        End Using
        UpdateDB()
    End Sub

    Public Function Scalar(strSQL As String) As Object
        Using cmd As New SQLiteCommand(strSQL, cnSQLite)
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
