Imports System.IO
Imports Microsoft.Win32

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class

''' <summary>
''' A first start: no registry entries yet, an arrangement given as the command-line argument, and
''' German picked in the language dialog. The tests then work in English.
''' </summary>
Public Class AppFixture
    Implements IDisposable

    Public ReadOnly Arrangement As String = Path.Combine(Work, "start.b2pa")
    Public LanguageAsked As Boolean
    Public CaptionAtStart, LangAtStart, Loaded As String

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree("Software\IxbeRa_2", False)
        Directory.CreateDirectory(Work)
        File.WriteAllLines(Arrangement, {"Start|False|True|100|4|basic", "1 - 2 / Times: 2", "#",
            "C Am|4/4|Style A", "G7||", "F|3/4|Style B", "C||", "*", "-3/-3/2", "0|Drums|100", "40|Bass|70", "5|Piano|90"})
        OnDialog = Sub(f)
                       LanguageAsked = TypeOf f Is IxbeRa.frm_language
                       DirectCast(f, IxbeRa.frm_language).rdb_de.Checked = True
                       DirectCast(f, IxbeRa.frm_language).Button1.PerformClick()
                   End Sub
        Start({Arrangement})
        Run(Sub()
                CaptionAtStart = App.btn_new.Text
                Loaded = Describe()
                LangAtStart = Registry.CurrentUser.OpenSubKey("Software\IxbeRa_2").GetValue("lang").ToString
                App.Set_Language("us")
            End Sub)
    End Sub

    ''' <summary>Closes the main window, which ends the program's UI thread.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                App.SaveChanges = False
                App.Close()
            End Sub)
        Stopped.WaitOne(10000)
    End Sub
End Class
