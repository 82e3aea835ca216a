Imports System.Web.UI.WebControls
Imports System.Web.UI

Public Class checkboxTituloGrilla
    Inherits UserControl
    Implements ITemplate
    Dim a_str_headColumna As String
    'Constructor
    Public Sub New(p_str_hdColumna As String)
        a_str_headColumna = p_str_hdColumna
    End Sub

    ''' <summary>
    ''' Creacion del control y declaracion del evento bindControl
    ''' </summary>
    ''' <param name="container">Objeto que se utilización para albergar el control</param>
    ''' <remarks></remarks>
    Public Overridable Sub InstantiateIn(ByVal container As Control) Implements ITemplate.InstantiateIn
        ' This empty placeholder gets its label and checkbox only when its DataBinding event
        ' fires, so the header stays blank until the grid is data-bound.
        Dim lc As New Control
        AddHandler lc.DataBinding, AddressOf BindControl
        container.Controls.Add(lc)
    End Sub

    ''' <summary>
    ''' Metodo que agrega el control a la grilla
    ''' </summary>
    ''' <param name="sender">Control que sera agregado a la grilla</param>
    ''' <param name="e">Eventos argument</param>
    ''' <remarks></remarks>
    Public Sub BindControl(ByVal sender As Object, ByVal e As EventArgs)
        Dim lc As Control = CType(sender, Control)
        Dim var_str_toolTip As String = ""

        lc.Controls.Add(f_newLbl(a_str_headColumna))
        lc.Controls.Add(New LiteralControl("<br/>"))
        ' The order (title, line break, checkbox) sets the layout, with the checkbox below the
        ' title.
        lc.Controls.Add(f_newCheck(a_str_headColumna, var_str_toolTip))
    End Sub

    Public Function f_newLbl(ByVal p_texto As String) As Label

        Dim txt As New Label
        txt.Text = p_texto
        f_newLbl = txt
    End Function

    ''' <summary>
    ''' Creación de control de tipo check
    ''' </summary>
    ''' <param name="p_texto">Texto de la columna</param>
    Public Function f_newCheck(ByVal p_texto As String, ByVal p_str_toolTip As String) As CheckBox
        Dim chb As New CheckBox

        ' The ID comes from the column name, so "Nombre" gives "chb_seleccionar_Nombre". Column
        ' names must differ within one grid to keep the IDs unique.
        chb.ID = "chb_seleccionar_" + a_str_headColumna
        chb.Checked = False

        f_newCheck = chb
    End Function

End Class
