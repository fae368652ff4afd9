<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user does: the plan-entry form, the roof window's flat-roof
''' item, and the collection-area window.
''' </summary>
Module Zadani
    ''' <summary>
    ''' Stores a plan through the plan-entry form: type 1 to 6, building height, L trial variant 0
    ''' to 3, then a, b, c, ...
    ''' </summary>
    Friend Sub Ulozit(typ As Integer, vyska As Decimal, varianta As Integer, ParamArray rozmery() As Decimal)
        Using f As New Zadani_pudorysu()
            f.Show()
            f.ComboBox1.SelectedIndex = typ - 1
            f.ComboBox2.SelectedIndex = varianta
            For n = 0 To 10
                CType(f.Controls("NumericUpDown" & (n + 1)), NumericUpDown).Value = If(n < rozmery.Length, rozmery(n), 0)
            Next
            f.NumericUpDown12.Value = vyska
            f.Button1.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Chooses the flat roof in the roof window, then returns the two totals that the
    ''' collection-area window shows: direct and indirect strikes.
    ''' </summary>
    Friend Function Plochy() As Single()
        Using z As New ZF_Strecha()
            z.Show()
            z.PlocháStřechaToolStripMenuItem.PerformClick()
        End Using
        Using v As New Vypocet_SbP()
            v.Show()
            Return {CSng(v.Label2.Text), CSng(v.Label7.Text)}
        End Using
    End Function
End Module
