Imports System.Collections.Generic
Imports System.Reflection

''' <summary>
''' Test helper: runs a click of Form1 and answers each message box or dialog that it opens, as
''' the user would, so that no modal window hangs a test.
''' </summary>
Module Ui
    Function Answer(ByVal click As Action, Optional ByVal button As String = "OK") As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If Not dialog.Modal Then Continue For
                    Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then texts.Add(CStr(text.GetValue(dialog)))
                    Dim b = FindButton(dialog, button)
                    If b IsNot Nothing Then b.PerformClick()
                Next
            End Sub
        t.Start()
        Try
            click()
        Finally
            t.Stop()
        End Try
        Return texts
    End Function

    Private Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then Return CType(c, Button)
            Dim b = FindButton(c, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function
End Module
