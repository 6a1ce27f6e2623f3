Imports System.Reflection

Public Class StartTests

    <Fact>
    Public Sub Programmstart_oeffnet_Hauptfenster_mit_Werkzeugleiste_und_Arbeitsbereich()
        Dim app As New Symbolgruppen_Editor2018.My.MyApplication()
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim form As Hauptfenster = CType(app.GetType().GetProperty("MainForm", flags).GetValue(app), Hauptfenster)
        Try
            form.Show()
            Application.DoEvents()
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
