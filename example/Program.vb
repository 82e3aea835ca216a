Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports samm_controles

Module Program
    Sub Main(args As String())
        ' With column generation off, the rendered grid has only the header checkbox columns added
        ' below.
        Dim grid As New GridView With {.AutoGenerateColumns = False}
        ' Each command-line argument becomes one column titled by that argument.
        For Each columna In args
            grid.Columns.Add(New TemplateField With {.HeaderTemplate = New checkboxTituloGrilla(columna)})
        Next
        grid.DataSource = New String() {"fila 1", "fila 2"}
        ' Binding two rows builds the header row, where the header templates fill in.
        grid.DataBind()
        Dim salida As New StringWriter
        grid.RenderControl(New HtmlTextWriter(salida))
        Console.WriteLine(salida)
    End Sub
End Module
