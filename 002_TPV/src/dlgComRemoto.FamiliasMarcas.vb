' Fills the family and brand filter lists from the Familias and Marcas tables and ties the article
' panel's visibility to its checkbox. GeneraFamilias and GeneraMarcas work the same way and
' independently: each clears its combo box, puts "<TODAS>" first, adds one "code - name" entry per
' row and then selects "<TODAS>".
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class dlgComRemoto
  Inherits System.Windows.Forms.Form

  Structure Stoc
    Dim CodAlmacen As String
    Dim CodArticulo As String
    Dim GrupoTallas As String
    Dim Talla As String
    Dim Cantidad As Double
    Dim CantidadAnt As Double
    Dim Minimo As Double
    Dim GrupoColores As String
    Dim Color As String
  End Structure

  ''' <summary>
  ''' Pairs a flag saying whether a comparison was made with the message-box answer recorded for it.
  ''' </summary>
  Structure TerComp
    Dim Comparado As Boolean
    Dim Resultado As MsgBoxResult
  End Structure

  Private Sub GeneraFamilias()
    Dim Ds As New DataSet
    Dim dRow As DataRow

    ' Sorting by name rather than code sets the order in which the entries appear.
    ConsultaSQL("SELECT Codigo,Familia FROM Familias ORDER BY Familia", Ds)

    cbFamilias.Items.Clear()
    ' Because "<TODAS>" takes index 0, each table row appears one index higher than its position
    ' in the result set.
    cbFamilias.Items.Add("<TODAS>")

    For Each dRow In Ds.Tables(0).Rows
      cbFamilias.Items.Add(ExtraeCampo(dRow.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(dRow.Item(1), "", "dd/MM/yy"))
    Next

    cbFamilias.SelectedIndex = 0
  End Sub

  Private Sub GeneraMarcas()
    Dim Ds As New DataSet
    Dim dRow As DataRow

    ConsultaSQL("SELECT Codigo,Marca FROM Marcas ORDER BY Marca", Ds)

    cbMarcas.Items.Clear()
    cbMarcas.Items.Add("<TODAS>")

    For Each dRow In Ds.Tables(0).Rows
      cbMarcas.Items.Add(ExtraeCampo(dRow.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(dRow.Item(1), "", "dd/MM/yy"))
    Next

    cbMarcas.SelectedIndex = 0
  End Sub

  Private Sub ckArticulos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckArticulos.CheckedChanged
    ' The panel is shown exactly when the box is checked.
    If ckArticulos.Checked Then
      PanelArticulos.Visible = True
    Else
      PanelArticulos.Visible = False
    End If
  End Sub
  Private Sub ckStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckStock.CheckedChanged

  End Sub

  Private Sub ckLeerArticulos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckLeerArticulos.CheckedChanged

  End Sub

  Private Sub ckTickets_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckTickets.CheckedChanged

  End Sub

End Class
