''' <summary>
''' Each test gets a fresh data folder from Neues_Hauptprogramm and opens the main window the way
''' application startup creates it. It then drives the window by clicking toolbar buttons. Closing
''' the window in Finally keeps a failed assertion from leaving it open for later tests.
''' Mit_Dialogen answers each dialog that the clicks raise and returns the dialogs' texts, which the
''' tests search by substring.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Programmstart_oeffnet_Hauptfenster_mit_Werkzeugleiste_und_Arbeitsbereich()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            Assert.True(form.ToolStrip1.Visible)
            Assert.True(form.StatusStrip1.Visible)
            Assert.True(form.PanelBzS.Visible)
            ' Or-ing the three flags makes the check fail if any one of the other panels is
            ' visible at start.
            Assert.False(form.PanelSzT.Visible Or form.PanelTabClear.Visible Or form.Panel_Template.Visible)
            Assert.True(form.PBoxOriginal1.Width >= 224 And form.TabControlSymbole.TabPages.Count = 4)
        Finally
            form.Close()
        End Try
    End Sub

End Class

Public Class MenueTests

    <Fact>
    Public Sub Info_Hilfe_Optionen_bleiben_in_den_Einstellungen_und_Beenden_fragt_nach_ungesicherten_Daten()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            Assert.Contains(Mit_Dialogen(Sub() form.TS_Button_Info.PerformClick(), AddressOf OK), Function(t) t.Contains("Version " & Init.MyProgVer))
            'neben dem Programm liegt keine Hilfe_ENG.pdf
            Assert.Contains(Mit_Dialogen(Sub() form.ToolStripHepItemENG.PerformClick(), AddressOf OK), Function(t) t.Contains(MB_Hilfe1))
            Mit_Dialogen(Sub() form.TS_Button_Option.PerformClick(),
                         Sub(f)
                             f.Controls.OfType(Of CheckBox)().First(Function(c) c.Text = "Expertenmodus").Checked = True
                             OK(f)
                         End Sub)
            ' Ticking the box in the options dialog and pressing OK must do two things: set the
            ' in-memory flag, and persist it to the settings file read back two lines down.
            Assert.True(Init.Expertenmodus)
            Assert.True(form.SondersymbolToolStripMenuItem.Available)
            Assert.Equal("True", XMLRead(Init.Einstellungsdatei, "Einstellungen", "Expertenmodus", ""))
            ' Marking the symbol as changed makes Exit ask about unsaved data. No must keep the
            ' window open, while Yes closes and disposes it.
            Init.ChangeSymbol = True
            Assert.Contains(Mit_Dialogen(Sub() form.TS_Button_Exit.PerformClick(), AddressOf Nein), Function(t) t.Contains(MB_Daten))
            Assert.True(form.Visible)
            Mit_Dialogen(Sub() form.TS_Button_Exit.PerformClick(), AddressOf Ja)
            Assert.True(form.IsDisposed)
        Finally
            ' Expertenmodus lives on Init and outlives this window, so it is reset for whichever
            ' test runs next.
            Init.Expertenmodus = False
            If Not form.IsDisposed Then form.Close()
        End Try
    End Sub

End Class
