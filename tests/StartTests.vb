Public Class StartTests

    <Fact>
    Public Sub Programmstart_oeffnet_Hauptfenster_mit_Werkzeugleiste_und_Arbeitsbereich()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            Assert.True(form.ToolStrip1.Visible)
            Assert.True(form.StatusStrip1.Visible)
            Assert.True(form.PanelBzS.Visible)
            Assert.False(form.PanelSzT.Visible Or form.PanelTabClear.Visible Or form.Panel_Template.Visible)
            Assert.True(form.PBoxOriginal1.Width >= 224 And form.TabControlSymbole.TabPages.Count = 4)
        Finally
            form.Close()
        End Try
    End Sub

End Class
