Imports System.Reflection

''' <summary>
''' What the tests do in the user's place: press a key, read a control's timer, answer a modal dialog.
''' </summary>
Friend Module Aiuti
    Public Sub Premi(ByVal Contenitore As Control, ByVal NomeTasto As String)
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Contenitore.Controls(NomeTasto), New Object() {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    Public Function Timer(ByVal Controllo As Control) As Timer
        Return Controllo.GetType().GetProperty("TimerScansione", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Controllo)
    End Function

    ''' <summary>
    ''' Waits for the next modal dialog, types Testo into its TextBox when given, presses its
    ''' AcceptButton and returns the dialog's title.
    ''' </summary>
    Public Function RispondiAlDialogo(ByVal Azione As Action, Optional ByVal Testo As String = Nothing) As String
        Dim Titolo As String = Nothing
        Dim Orologio As New Timer With {.Interval = 100}
        AddHandler Orologio.Tick, Sub()
                                      For Each Finestra As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If Finestra.Modal AndAlso Finestra.AcceptButton IsNot Nothing Then
                                              Orologio.Stop()
                                              Titolo = Finestra.Text
                                              If Testo IsNot Nothing Then Finestra.Controls.OfType(Of TextBox).First().Text = Testo
                                              Finestra.AcceptButton.PerformClick()
                                          End If
                                      Next
                                  End Sub
        Orologio.Start()
        Azione()
        Orologio.Dispose()
        Return Titolo
    End Function
End Module
