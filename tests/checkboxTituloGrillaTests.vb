Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports samm_controles
Imports Xunit

Public Class checkboxTituloGrillaTests

    <Fact>
    Public Sub HeaderIsFilledWhenGridIsDataBound()
        Dim grid As New GridView With {.AutoGenerateColumns = False}
        grid.Columns.Add(New TemplateField With {.HeaderTemplate = New checkboxTituloGrilla("Nombre")})
        Dim hijosAntes As Integer = -1
        ' Captures the header container's child count when the row is created, before data binding
        ' runs.
        AddHandler grid.RowCreated, Sub(s, e)
                                        If e.Row.RowType = DataControlRowType.Header Then hijosAntes = e.Row.Cells(0).Controls(0).Controls.Count
                                    End Sub
        grid.DataSource = New String() {"fila"}
        grid.DataBind()

        ' Zero shows that the template adds its parts during data binding, not when the row is
        ' created.
        Assert.Equal(0, hijosAntes)
        Dim partes As ControlCollection = grid.HeaderRow.Cells(0).Controls(0).Controls
        ' Expected order is the title label, a line break literal, then the checkbox.
        Assert.Equal(3, partes.Count)
        Assert.Equal("Nombre", CType(partes(0), Label).Text)
        Assert.Equal("<br/>", CType(partes(1), LiteralControl).Text)
        Dim check As CheckBox = CType(partes(2), CheckBox)
        ' The checkbox ID is the column name passed to the constructor with a fixed prefix.
        Assert.Equal("chb_seleccionar_Nombre", check.ID)
        Assert.False(check.Checked)
    End Sub

    <Fact>
    Public Sub PartBuildersUseTextAndColumnName()
        Dim plantilla As New checkboxTituloGrilla("Nombre")
        Assert.Equal("Apellido", plantilla.f_newLbl("Apellido").Text)
        ' The ID comes out as "Nombre", so it follows the constructor's column name and ignores
        ' this call's "Apellido" argument.
        Dim check As CheckBox = plantilla.f_newCheck("Apellido", "ayuda")
        Assert.Equal("chb_seleccionar_Nombre", check.ID)
        Assert.False(check.Checked)
    End Sub

End Class
