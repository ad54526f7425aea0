Imports Microsoft.Win32

<Collection("App")>
Public Class LanguageTests

    <Fact>
    Public Sub EachFlagSwitchesTheCaptionsAndTicksItsFlag()
        Dim seen As New List(Of String)
        Run(Sub()
                Try
                    ' The flags are clicked in the order de, es, fr, us, so the last click leaves
                    ' the program in English; after each click, only the flag just clicked may be
                    ' ticked.
                    For Each flag In {App.btn_de, App.btn_es, App.btn_fr, App.btn_us}
                        Assert.True(flag.Available)
                        flag.PerformClick()
                        Dim ticked = {App.btn_us, App.btn_de, App.btn_es, App.btn_fr}.Where(Function(f) f.Checked)
                        Assert.Equal({flag}, ticked)
                        ' Each entry samples a main-window caption, a group title, the title of
                        ' another form, a button of the print form, and the lang value written to
                        ' the registry.
                        seen.Add(String.Join("|", App.btn_new.Text, App.grp_repeats.Text, App.btn_settings.Text,
                                             IxbeRa.My.MyProject.Forms.frm_delbars.Text, IxbeRa.My.MyProject.Forms.frm_print.Button3.Text,
                                             Registry.CurrentUser.OpenSubKey("Software\IxbeRa_2").GetValue("lang")))
                    Next
                Finally
                    ' Switches back to English even when an assertion fails, because later tests
                    ' in the shared program expect English texts.
                    App.Set_Language("us")
                End Try
            End Sub)
        Assert.Equal({"Neu|Reihenfolge / Wiederholungen|Einstellungen|Taktbereich löschen...|Vorschau|de",
                      "Nuevo|Orden / Repeticiones|Configuración|Eliminar área de compases...|Vista previa|es",
                      "Nouveau|Ordre / Reprises|Réglages|Supprimer une plage de mesures...|Aperçu|fr",
                      "New|Repeat / Progressions|Settings|Delete bar range...|Preview|us"}, seen)
    End Sub

    <Fact>
    Public Sub TheBarMenuTellsItsEntriesApartInSpanish()
        Run(Sub()
                Try
                    App.Set_Language("es")
                    NewArrangement("C", "D")
                    OnDialog = Sub(f)
                                   f.Controls("txt_anzahl").Text = "1"
                                   DirectCast(f.Controls("Button1"), Button).PerformClick()
                               End Sub
                    ' With Spanish texts, the menu entries are found by their Spanish captions;
                    ' one bar after bar 1 gives C, an empty bar, then D.
                    MenuClick(1, "Agregar compás(es) después...")
                    Assert.Equal({"C", "", "D"}, Chords())
                    ' Deleting bar 3, which holds D, leaves C and the inserted empty bar.
                    MenuClick(3, "Eliminar compás")
                    Assert.Equal({"C", ""}, Chords())
                Finally
                    App.Set_Language("us")
                End Try
            End Sub)
    End Sub
End Class
