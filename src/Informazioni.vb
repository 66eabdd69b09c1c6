''' <summary>
''' Opens an information window for a program. Each shared method creates a new instance of its own
''' form class, writes the given name and version into two labels, paints the form with the given
''' colour and calls Show, which returns at once without waiting for the window to close. The notice
''' text is built the same way everywhere: two fixed sentences joined by vbCrLf, plus a third when
''' ArchiviModificabili is True, which is its default. The methods keep no shared state, and only
''' InformazioniGarvovex changes controls beyond these.
''' </summary>
Public Class Informazioni
    ''' <summary>
    ''' Targets FormInformazioniMie. The local reference is dropped when the method returns, so the
    ''' caller gets no handle to close or update the window.
    ''' </summary>
    Shared Sub InformazioniMie(Colore As Drawing.Color, NomeSoftware As String, VersioneSoftware As String, Optional ArchiviModificabili As Boolean = True)
        Dim FormInfo As New FormInformazioniMie
        FormInfo.LabelNomeSw.Text = NomeSoftware
        FormInfo.LabelVersione.Text = VersioneSoftware
        Dim str As String = ""
        ' BackColor is an ambient property in Windows Forms, so child labels left at their default
        ' background take on this colour too.
        FormInfo.BackColor = Colore
        ' This assignment replaces the empty initial value, so str always starts from the first
        ' sentence.
        str = "Questo software può essere copiato, distribuito ed utilizzato liberamente."
        str += vbCrLf
        str += "Se ne esclude la decompilazione e qualsiasi utilizzo a scopo di lucro."
        ' With the default True the label gets three lines; passing False, as in
        ' InformazioniMie(c, n, v, False), leaves only the first two.
        If ArchiviModificabili Then
            str += vbCrLf
            str += "E' ammessa la modifica di tutti gli archivi esterni."
        End If
        ' The text is set before Show, so the window is already filled when it first paints.
        FormInfo.LabelInfo.Text = str
        FormInfo.Show()
    End Sub

    ''' <summary>
    ''' Same steps as InformazioniMie, but it creates FormInformazioniMieLargo. The notice text is
    ''' duplicated in each of the seven methods, so any change to its wording has to be made in all
    ''' of them.
    ''' </summary>
    Shared Sub InformazioniMieLargo(Colore As Drawing.Color, NomeSoftware As String, VersioneSoftware As String, Optional ArchiviModificabili As Boolean = True)
        Dim FormInfo As New FormInformazioniMieLargo
        FormInfo.LabelNomeSw.Text = NomeSoftware
        FormInfo.LabelVersione.Text = VersioneSoftware
        Dim str As String = ""
        FormInfo.BackColor = Colore
        str = "Questo software può essere copiato, distribuito ed utilizzato liberamente."
        str += vbCrLf
        str += "Se ne esclude la decompilazione e qualsiasi utilizzo a scopo di lucro."
        If ArchiviModificabili Then
            str += vbCrLf
            str += "E' ammessa la modifica di tutti gli archivi esterni."
        End If
        FormInfo.LabelInfo.Text = str
        FormInfo.Show()
    End Sub

    ''' <summary>
    ''' Same sequence again, with FormInformazioniEvvozoZalvivia as the window class.
    ''' </summary>
    Shared Sub InformazioniEvvozoZalvivia(Colore As Drawing.Color, NomeSoftware As String, VersioneSoftware As String, Optional ArchiviModificabili As Boolean = True)
        Dim FormInfo As New FormInformazioniEvvozoZalvivia
        FormInfo.LabelNomeSw.Text = NomeSoftware
        FormInfo.LabelVersione.Text = VersioneSoftware
        Dim str As String = ""
        FormInfo.BackColor = Colore
        str = "Questo software può essere copiato, distribuito ed utilizzato liberamente."
        str += vbCrLf
        str += "Se ne esclude la decompilazione e qualsiasi utilizzo a scopo di lucro."
        If ArchiviModificabili Then
            str += vbCrLf
            str += "E' ammessa la modifica di tutti gli archivi esterni."
        End If
        FormInfo.LabelInfo.Text = str
        FormInfo.Show()
    End Sub

    ''' <summary>
    ''' Same sequence with FormInformazioniZalvivia; only the form class differs from the methods
    ''' above.
    ''' </summary>
    Shared Sub InformazioniZalvivia(Colore As Drawing.Color, NomeSoftware As String, VersioneSoftware As String, Optional ArchiviModificabili As Boolean = True)
        Dim FormInfo As New FormInformazioniZalvivia
        FormInfo.LabelNomeSw.Text = NomeSoftware
        FormInfo.LabelVersione.Text = VersioneSoftware
        Dim str As String = ""
        FormInfo.BackColor = Colore
        str = "Questo software può essere copiato, distribuito ed utilizzato liberamente."
        str += vbCrLf
        str += "Se ne esclude la decompilazione e qualsiasi utilizzo a scopo di lucro."
        If ArchiviModificabili Then
            str += vbCrLf
            str += "E' ammessa la modifica di tutti gli archivi esterni."
        End If
        FormInfo.LabelInfo.Text = str
        FormInfo.Show()
    End Sub


    ''' <summary>
    ''' This uses FormInformazioniConAltri as designed, without the label changes made in
    ''' InformazioniGarvovex.
    ''' </summary>
    Shared Sub InformazioniDrarilin(Colore As Drawing.Color, NomeSoftware As String, VersioneSoftware As String, Optional ArchiviModificabili As Boolean = True)
        ' Shares FormInformazioniConAltri with InformazioniGarvovex, so layout changes to that
        ' form show up in both windows.
        Dim FormInfo As New FormInformazioniConAltri
        FormInfo.LabelNomeSw.Text = NomeSoftware
        FormInfo.LabelVersione.Text = VersioneSoftware
        Dim str As String = ""
        FormInfo.BackColor = Colore
        str = "Questo software può essere copiato, distribuito ed utilizzato liberamente."
        str += vbCrLf
        str += "Se ne esclude la decompilazione e qualsiasi utilizzo a scopo di lucro."
        If ArchiviModificabili Then
            str += vbCrLf
            str += "E' ammessa la modifica di tutti gli archivi esterni."
        End If
        FormInfo.LabelInfo.Text = str
        FormInfo.Show()
    End Sub

    ''' <summary>
    ''' The Label3 text and the hidden LinkLabel2 apply only to this instance, because every call
    ''' builds a new form. InformazioniDrarilin still shows the designer defaults.
    ''' </summary>
    Shared Sub InformazioniGarvovex(Colore As Drawing.Color, NomeSoftware As String, VersioneSoftware As String, Optional ArchiviModificabili As Boolean = True)
        ' Uses the same form class as InformazioniDrarilin. The two extra control changes below
        ' are applied before Show, so the window never appears with the designer values.
        Dim FormInfo As New FormInformazioniConAltri
        FormInfo.LabelNomeSw.Text = NomeSoftware
        FormInfo.LabelVersione.Text = VersioneSoftware
        FormInfo.Label3.Text = "Paola Rinaldi"
        FormInfo.LinkLabel2.Visible = False
        Dim str As String = ""
        FormInfo.BackColor = Colore
        str = "Questo software può essere copiato, distribuito ed utilizzato liberamente."
        str += vbCrLf
        str += "Se ne esclude la decompilazione e qualsiasi utilizzo a scopo di lucro."
        If ArchiviModificabili Then
            str += vbCrLf
            str += "E' ammessa la modifica di tutti gli archivi esterni."
        End If
        FormInfo.LabelInfo.Text = str
        FormInfo.Show()
    End Sub

    ''' <summary>
    ''' Same sequence with FormInformazioniDralezoZalvivia. Like every other method here, it opens a
    ''' new window on each call, so repeated calls stack several copies.
    ''' </summary>
    Shared Sub InformazioniDralezoZalvivia(Colore As Drawing.Color, NomeSoftware As String, VersioneSoftware As String, Optional ArchiviModificabili As Boolean = True)
        Dim FormInfo As New FormInformazioniDralezoZalvivia
        FormInfo.LabelNomeSw.Text = NomeSoftware
        FormInfo.LabelVersione.Text = VersioneSoftware
        Dim str As String = ""
        FormInfo.BackColor = Colore
        str = "Questo software può essere copiato, distribuito ed utilizzato liberamente."
        str += vbCrLf
        str += "Se ne esclude la decompilazione e qualsiasi utilizzo a scopo di lucro."
        If ArchiviModificabili Then
            str += vbCrLf
            str += "E' ammessa la modifica di tutti gli archivi esterni."
        End If
        FormInfo.LabelInfo.Text = str
        FormInfo.Show()
    End Sub
End Class
