''' <summary>
''' Collection areas against the exact values of ../shared/reference-areas.tsv (computed from the
''' plan polygons): one plan for each type and for each slip that the outline builders had. The
''' trial 3 L 40,20,16,24 and the H 59,...,12,14, whose lower right depth equals 3 * 4, are not in
''' the table; their exact values come from ../shared/exact_area.py.
''' </summary>
Public Class AreaTests

    <Theory>
    <InlineData(2, 8, 0, "40,20,8,12", 5042.4, 224592.6)>
    <InlineData(2, 8, 1, "40,30,10,35", 6199.6, 231402.0)>
    <InlineData(2, 8, 2, "40,30,10,35", 6199.6, 231402.0)>
    <InlineData(2, 8, 3, "40,30,10,35", 6199.6, 231402.0)>
    <InlineData(2, 8, 2, "40,20,16,24", 5365.6, 226239.9)>
    <InlineData(2, 8, 3, "40,20,16,24", 5365.6, 226239.9)>
    <InlineData(4, 8, 0, "33,16,12,5,24,4,20", 5043.6, 223584.3)>
    <InlineData(5, 6, 0, "34,6,0,5,0,4,11,15,5,23,6", 3957.0, 225658.8)>
    <InlineData(6, 2, 0, "40,20,24,8,10,12", 1641.6, 228320.8)>
    <InlineData(6, 8, 0, "40,24,20,8,10,12", 5661.0, 228311.3)>
    <InlineData(6, 8, 0, "40,20,20,8,10,12", 5479.2, 227148.6)>
    <InlineData(6, 1, 0, "56,8,20,5,14,3", 865.4, 232460.1)>
    <InlineData(6, 4, 0, "38,13,21,5,12,3", 2333.4, 224725.5)>
    <InlineData(3, 2, 0, "40,10,12,18,30,26,6,8,10", 1882.2, 231513.8)>
    <InlineData(3, 8, 0, "40,10,12,18,26,30,6,10,8", 6181.8, 231521.8)>
    <InlineData(3, 8, 0, "40,10,12,18,30,30,6,10,10", 6348.9, 232547.6)>
    <InlineData(3, 4, 0, "38,3,12,23,35,47,7,16,8", 3860.3, 237850.4)>
    <InlineData(3, 4, 0, "59,8,16,35,33,27,8,12,14", 3970.6, 242651.6)>
    Public Sub AreasMatchThePlanPolygon(typ As Integer, vyska As Decimal, varianta As Integer, rozmery As String, prima As Double, neprima As Double)
        Ulozit(typ, vyska, varianta, rozmery.Split(","c).Select(Function(r) CDec(r)).ToArray())
        Dim s = Plochy()
        Assert.InRange(s(0) / prima, 0.999, 1.001)
        Assert.InRange(s(1) / neprima, 0.999, 1.001)
    End Sub
End Class
