''' <summary>
''' Form for choosing a roof type for a floor plan that has already been entered, reporting the
''' outcome in Label1. Load closes the form when Z_pudorys is false and marks the roof as not
''' entered when Z_Strecha is false. Only the flat-roof item runs a calculation,
''' Vypoc_Ploche_Str.Vypocet_ploché_strechy, and then labels the result by Pudorys.TypP. The other
''' roof items just show a red "in development" message.
''' </summary>
Public Class ZF_Strecha

    Private Sub ZF_Strecha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'kontrola zadání půdorysu
        If Z_pudorys = True Then
        Else
            ' Load keeps running after Close returns, so the label lines below still execute.
            Close()
        End If

        Label1.ForeColor = Color.DarkViolet
        ' When Z_Strecha is true, Label1 keeps its existing text and only turns violet.
        If Z_Strecha = False Then
            Label1.Text = "Nezadáno"
        End If
    End Sub

    Private Sub PlocháStřechaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlocháStřechaToolStripMenuItem.Click
        'výpočet ploché střechy
        Call Vypoc_Ploche_Str.Vypocet_ploché_strechy()

        ' Blue is set before the Select, so cases 1 to 6 stay blue and case 0 switches to violet.
        ' A TypP outside 0 to 6 leaves blue with the old text.
        Label1.ForeColor = Color.Blue
        Select Case Pudorys.TypP
            Case 0
                Label1.ForeColor = Color.DarkViolet
                Label1.Text = "NEZADÁNO"
            Case 1
                Label1.Text = "Plochá střecha - zadáno"
            Case 2
                Label1.Text = "Plochá střecha - zadáno"
            Case 3
                Label1.Text = "Plochá střecha - zadáno"
            Case 4
                Label1.Text = "Plochá střecha - zadáno"
            Case 5
                Label1.Text = "Plochá střecha - zadáno"
            Case 6
                Label1.Text = "Plochá střecha - zadáno"
        End Select

    End Sub

    Private Sub SedlováStřechaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SedlováStřechaToolStripMenuItem.Click
        ' No calculation runs here; only the label changes, as in the three handlers below.
        Label1.ForeColor = Color.Red
        Label1.Text = "Sedlová střecha - ve vývoji"
    End Sub

    Private Sub ValbováAPolovalbováStřechaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValbováAPolovalbováStřechaToolStripMenuItem.Click
        Label1.ForeColor = Color.Red
        Label1.Text = "Valbová střecha - ve vývoji"
    End Sub

    Private Sub PultováStřechaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PultováStřechaToolStripMenuItem.Click
        Label1.ForeColor = Color.Red
        Label1.Text = "Pultová střecha - ve vývoji"
    End Sub

    Private Sub ObláStřechaPřibližnýVýpočetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObláStřechaPřibližnýVýpočetToolStripMenuItem.Click
        Label1.ForeColor = Color.Red
        Label1.Text = "Oblá střecha - ve vývoji"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
