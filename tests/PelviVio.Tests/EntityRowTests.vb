Imports System.IO
Imports PelviVio.PelviVio

' Entity rows and the licence read back from its XML, through
' PelviVio's own entity classes on the dOOdads replacement; no database is touched.
Public Class EntityRowTests

    <Fact>
    Public Sub OutsideTableIsReadAndWrittenThroughTypedAndTextPropertiesWithSortAndFilter()
        Dim t As New DataTable
        t.Columns.Add("ProductId", GetType(Long))
        t.Columns.Add("Model", GetType(String))
        t.Columns.Add("UnitCost", GetType(Double))
        t.Columns.Add("Created", GetType(DateTime))
        t.Rows.Add(2, "B-200", 12.5, DBNull.Value)
        t.Rows.Add(1, "A-100", DBNull.Value, New DateTime(2024, 3, 1))
        t.Rows.Add(3, "C-300", 4, DBNull.Value)

        Dim p As New Product
        ' SetDataTable wraps a table built outside the data layer, and its first row, ProductId 2,
        ' becomes current.
        p.SetDataTable(t)
        Assert.Equal(2, p.ProductId)
        ' The Double column reads as Decimal through the typed property.
        Assert.Equal(12.5D, p.UnitCost)
        ' A null date reads as DateTime.MinValue through the typed property and as an empty string
        ' through s_Created.
        Assert.Equal(DateTime.MinValue, p.Created)
        Assert.Equal("", p.s_Created)

        p.s_UnitCost = "7.25"
        ' Writing an empty string through an s_ property stores null.
        p.s_Model = ""
        ' Visible is not among the table's four columns, yet both the text write and the typed
        ' read work.
        p.s_Visible = "True"
        Assert.Equal(7.25D, p.UnitCost)
        Assert.True(p.IsColumnNull("Model"))
        Assert.True(p.Visible)

        ' Setting Sort reorders the rows and restarts the walk at the first row in the new order,
        ' so the loop sees 3, 2, 1.
        p.Sort = "ProductId DESC"
        Dim ids As New List(Of String)
        Do While Not p.EOF
            ids.Add(p.s_ProductId)
            p.MoveNext()
        Loop
        Assert.Equal({"3", "2", "1"}, ids)

        ' Row 2's UnitCost was set to 7.25 above, so only A-100 passes, and RowCount counts just
        ' that filtered row.
        p.Filter = "UnitCost IS NULL"
        Assert.Equal(1, p.RowCount)
        Assert.Equal("A-100", p.Model)
        Assert.Equal(New DateTime(2024, 3, 1), p.Created)
    End Sub

    <Fact>
    Public Sub AddNewOnAnEmptyEntityAndDuplicateAddRowsForSave()
        Dim role As New Role
        role.AddNew()
        role.RoleName = "Estimator"
        ' An added row has no key until it is saved.
        Assert.Equal("", role.s_RoleId)
        ' Duplicate appends a copy of the current row and moves to it, so the next line edits the
        ' copy.
        role.Duplicate()
        role.RoleName &= " 2"

        Dim rows As DataTable = role.DataTable()
        Assert.Equal(2, role.RowCount)
        Assert.Equal({"Estimator", "Estimator 2"}, {rows.Rows(0)("RoleName"), rows.Rows(1)("RoleName")})
        Assert.Equal(DataRowState.Added, rows.Rows(1).RowState)
        role.Rewind()
        Assert.Equal("Estimator", role.RoleName)
    End Sub

    <Fact>
    Public Sub LicenceIsReadBackFromItsXml()
        Dim t As New DataTable("PatronLicense")
        t.Columns.Add("PatronLicenseId", GetType(Integer))
        t.Columns.Add("PatronId", GetType(Integer))
        t.Columns.Add("HardwareId", GetType(String))
        t.Columns.Add("StandardEd", GetType(Boolean))
        t.Rows.Add(5, 42, "00155D012345", True)
        Dim xml As New StringWriter
        ' WriteSchema puts the column types into the XML, so Deserialize reads the values back
        ' with their types.
        t.WriteXml(xml, XmlWriteMode.WriteSchema)

        Dim pl As New PatronLicense
        pl.Deserialize(xml.ToString())
        Assert.Equal(1, pl.RowCount)
        Assert.Equal(42, pl.PatronId)
        Assert.Equal("00155D012345", pl.HardwareId)
        Assert.True(pl.StandardEd)
    End Sub

End Class
