''' <summary>
''' Settings dialog that copies saved options from My.Settings into its controls and builds a
''' category picker from Prog.Tabela_Kategorij. On OK it writes every control back, saves the
''' settings and reapplies the automatic-change timer through Prog.Nastavi_Avtomatiko. The picker
''' keeps an ID list and a name list index-aligned with ComboBox1's items, so one selected index
''' yields both values to save. Cancel closes without touching the settings.
''' </summary>
Public Class Nastavitve

    'ID in ime kategorije za vsako vrstico v ComboBox1
    Private Kategorije_ID As New List(Of Decimal)
    ''' <summary>
    ''' These lists follow the order of ComboBox1.Items; Dodaj_Kategorijo is the only place that
    ''' adds to the three, so they stay aligned.
    ''' </summary>
    Private Kategorije_Ime As New List(Of String)

    'Pokaže shranjene nastavitve------------------------------------------------------------------
    Private Sub Nastavitve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Checked = My.Settings.Nastavitve_Change_Wallpaper_Every
        NumericUpDown1.Value = My.Settings.Nastavitve_Change_Days
        NumericUpDown2.Value = My.Settings.Nastavitve_Change_Hours
        NumericUpDown3.Value = My.Settings.Nastavitve_Change_Minutes

        'Kategorije: glavne, pod vsako njene podkategorije z zamikom
        Dodaj_Kategorijo("- All categories -", "- All categories -", 0)
        ' The first entry has ID 0, the same value Prog.Dobi_Wallpaper sends when no node is
        ' chosen. Each main category (Parent 0) is then followed by its children, found by a full
        ' rescan of the table. The display text gets three leading spaces but the stored name does
        ' not, so the indentation never reaches the settings.
        For Each Glavna As DataRow In Prog.Tabela_Kategorij.Rows
            If Glavna("Parent") = 0 Then
                Dodaj_Kategorijo(Glavna("Ime"), Glavna("Ime"), Glavna("ID"))
                For Each Pod As DataRow In Prog.Tabela_Kategorij.Rows
                    If Pod("Parent") = Glavna("ID") Then
                        Dodaj_Kategorijo("   " & Pod("Ime"), Pod("Ime"), Pod("ID"))
                    End If
                Next
            End If
        Next
        'Shranjene kategorije ni na seznamu (ni strežnika): jo doda, da jo OK ohrani
        If Not Kategorije_ID.Contains(My.Settings.Nastavitve_Change_Category_ID) Then
            Dodaj_Kategorijo(My.Settings.Nastavitve_Change_Category_Name, My.Settings.Nastavitve_Change_Category_Name, My.Settings.Nastavitve_Change_Category_ID)
        End If
        ' IndexOf returns the first match, and the check above guarantees one, so SelectedIndex is
        ' never -1 here and OK can index both lists.
        ComboBox1.SelectedIndex = Kategorije_ID.IndexOf(My.Settings.Nastavitve_Change_Category_ID)

        CheckBox2.Checked = My.Settings.Nastavitve_Get_Images_from_Different_Res
        ComboBox2.SelectedIndex = My.Settings.Nastavitve_Get_Different_Res_Style
        ' This is set here as well as in the CheckedChanged handler because assigning a Checked
        ' value that does not change raises no event.
        ComboBox2.Enabled = CheckBox2.Checked

        CheckBox3.Checked = My.Settings.Nastavitve_Change_Desktop_Background_Color
        RadioButton1.Checked = My.Settings.Nastavitve_Change_Desktop_Back_Dominant
        ' The two radio buttons are set as exact opposites so one is always checked; OK stores
        ' only RadioButton1.
        RadioButton2.Checked = Not My.Settings.Nastavitve_Change_Desktop_Back_Dominant

        CheckBox4.Checked = My.Settings.Nastavitve_Save_as_Jpeg
        CheckBox5.Checked = My.Settings.Nastavitve_Save_Wallpapers
    End Sub

    Private Sub Dodaj_Kategorijo(ByVal Besedilo As String, ByVal Ime As String, ByVal ID As Decimal)
        ComboBox1.Items.Add(Besedilo)
        Kategorije_Ime.Add(Ime)
        Kategorije_ID.Add(ID)
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ComboBox2.Enabled = CheckBox2.Checked
    End Sub

    'OK shrani nastavitve in nastavi avtomatiko-----------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.Nastavitve_Change_Wallpaper_Every = CheckBox1.Checked
        My.Settings.Nastavitve_Change_Days = NumericUpDown1.Value
        My.Settings.Nastavitve_Change_Hours = NumericUpDown2.Value
        My.Settings.Nastavitve_Change_Minutes = NumericUpDown3.Value

        ' Both lookups use the same index into the aligned lists, so the ID and name are saved as
        ' a pair.
        My.Settings.Nastavitve_Change_Category_ID = Kategorije_ID(ComboBox1.SelectedIndex)
        My.Settings.Nastavitve_Change_Category_Name = Kategorije_Ime(ComboBox1.SelectedIndex)

        My.Settings.Nastavitve_Get_Images_from_Different_Res = CheckBox2.Checked
        My.Settings.Nastavitve_Get_Different_Res_Style = ComboBox2.SelectedIndex

        My.Settings.Nastavitve_Change_Desktop_Background_Color = CheckBox3.Checked
        My.Settings.Nastavitve_Change_Desktop_Back_Dominant = RadioButton1.Checked

        My.Settings.Nastavitve_Save_as_Jpeg = CheckBox4.Checked
        My.Settings.Nastavitve_Save_Wallpapers = CheckBox5.Checked

        ' Settings are assigned before Nastavi_Avtomatiko runs because it reads
        ' Nastavitve_Change_Wallpaper_Every to enable the timer and the panel.
        My.Settings.Save()
        Prog.Nastavi_Avtomatiko()
        Me.Close()
    End Sub

    'Cancel zapre brez shranjevanja-----------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    'Posodobi program------------------------------------------------------------------------------
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Posodobi.Prenesi_Posodobitev(False)
    End Sub

End Class
