''' <summary>
''' Runs a piece of a program on its own STA thread, as a user would: every 100 ms the callback
''' sees each open form, so it can fill a dialog, answer a message box or close a window.
''' </summary>
Public Module UI
    Public Sub Run(action As Action, Optional onForm As Action(Of Form) = Nothing, Optional seconds As Integer = 60)
        Dim err As Exception = Nothing
        Dim t As New Threading.Thread(
            Sub()
                Dim tm As New Timer With {.Interval = 100}
                AddHandler tm.Tick, Sub()
                                        If onForm Is Nothing Then Exit Sub
                                        For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                            onForm(f)
                                        Next
                                    End Sub
                tm.Start()
                Try
                    action()
                Catch ex As Exception
                    err = ex
                End Try
                tm.Stop()
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    f.Dispose()
                Next
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        If Not t.Join(seconds * 1000) Then Throw New TimeoutException("UI action did not end")
        If err IsNot Nothing Then Throw New Exception("UI action failed", err)
    End Sub

    ''' <summary>The text of a message box, or Nothing for any other form.</summary>
    Public Function BoxText(f As Form) As String
        If Not f.GetType().Name.Contains("MessageBox") Then Return Nothing
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>Answers every message box with the given result, keeping their texts.</summary>
    Public Function Boxes(texts As List(Of String), Optional answer As DialogResult = DialogResult.OK) As Action(Of Form)
        Return Sub(f)
                   Dim t = BoxText(f)
                   If t Is Nothing OrElse f.DialogResult <> DialogResult.None Then Exit Sub
                   texts.Add(t)
                   f.DialogResult = answer
               End Sub
    End Function
End Module
