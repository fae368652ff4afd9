Public Class Zadani_pudorysu

    Private Sub Zadani_pudorysu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
    End Sub

    'uložení půdorysu
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Pudorys.TypP = ComboBox1.SelectedIndex + 1
        Pudorys.Px01 = NumericUpDown1.Value
        Pudorys.Px02 = NumericUpDown2.Value
        Pudorys.Px03 = NumericUpDown3.Value
        Pudorys.Px04 = NumericUpDown4.Value
        Pudorys.Px05 = NumericUpDown5.Value
        Pudorys.Px06 = NumericUpDown6.Value
        Pudorys.Px07 = NumericUpDown7.Value
        Pudorys.Px08 = NumericUpDown8.Value
        Pudorys.Px09 = NumericUpDown9.Value
        Pudorys.Px10 = NumericUpDown10.Value
        Pudorys.Px11 = NumericUpDown11.Value
        Pudorys.Hp1 = NumericUpDown12.Value
        'zkušební varianty L: 1 vzhůru nohama, 2 zrcadlově, 3 zrcadlově vzhůru nohama
        Pudorys.Zkusebni = ComboBox2.SelectedIndex > 0
        Pudorys.Zkusebni_Typ = ComboBox2.SelectedIndex
        Z_pudorys = True
    End Sub

    ' A closed dialog keeps its default instance, and Load runs only once an instance, so each
    ' is disposed to be loaded anew for the plan stored next.
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ZF_Strecha.ShowDialog()
        ZF_Strecha.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Vypocet_SbP.ShowDialog()
        Vypocet_SbP.Dispose()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Close()
    End Sub
End Class
