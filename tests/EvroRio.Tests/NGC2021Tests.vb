''' <summary>The NGC 2021 catalogue's chart filter and its one-line descriptions.</summary>
Public Class NGC2021Tests

    <Fact>
    Public Sub TheActiveFilterLeavesOutDimSmallUnknownAndHiddenKinds()
        ' Magnitude 10 and 5' thresholds, unknown magnitude and size left out, nebulae hidden.
        Dim shown = Function(mag As Single, size As Double, type As String, active As String) New NGC2021().ChkNGC2021Filter(mag, size, 0, type, active, True, True, True, 10, True, 5, True, True, True, False, True, True, True)
        ' A magnitude of 9 is under the limit of 10 and a size of 6' is over 5', so the cluster is
        ' shown.
        Assert.True(shown(9, 6, "GC", "Y"))
        Assert.False(shown(11, 6, "GC", "Y"))
        Assert.False(shown(0, 6, "GC", "Y"))
        Assert.False(shown(9, 4, "GC", "Y"))
        Assert.False(shown(9, 0, "GC", "Y"))
        Assert.False(shown(9, 6, "rn", "Y"))
        ' With active "N" the filter lets through a zero magnitude, a zero size and the hidden
        ' kind, all of which are left out above.
        Assert.True(shown(0, 0, "RN", "N"))
    End Sub

    <Fact>
    Public Sub ADescriptionNamesTheKindAndLeavesOutWhatIsNotKnown()
        ' Entry 0 stays empty and entry 1 maps the code GAL to Galaxy, which is looked up by index
        ' 1.
        Dim types(1) As globalVars._deepSkyObjectTypes
        types(1).code = "GAL"
        types(1).Description = "Galaxy"
        Dim table As New Data.DataTable
        For Each column In {"objtype", "type", "VMAG", "Xsize"}
            table.Columns.Add(column)
        Next
        ' The lower-case "gal" still finds Galaxy, and "7.87" is rounded to one decimal as "mag
        ' 7.9".
        Assert.Equal("Galaxy SB(s)m, mag 7.9, 32.4'", New NGC2021().GetNGC2021Description(table.Rows.Add("gal", "SB(s)m", "7.87", "32.4"), types, 1))
        ' With empty magnitude and size those parts are dropped, and the code stands as it is.
        Assert.Equal("PN", New NGC2021().GetNGC2021Description(table.Rows.Add("PN", "", "", ""), types, 1))
    End Sub

End Class
