''' <summary>
''' Reads and sets the selection of a ComboBox whose items are cNodoBox (text and id); an item that
''' is not a cNodoBox has its position as id and its own text as text.
''' </summary>
Public Module lo

    Private Function valor(ByVal combo As ComboBox, ByVal posicion As Integer, ByVal tipo As eTipoCampo) As Object
        Dim item As Object = combo.Items(posicion)
        Select Case tipo
            Case eTipoCampo.id
                If TypeOf item Is cNodoBox Then
                    Return CType(item, cNodoBox).id
                End If
                Return posicion
            Case eTipoCampo.texto
                Return item.ToString
            Case Else
                Return item
        End Select
    End Function

    ''' <summary>
    ''' The selected item's id, text or the item itself; with nothing selected, -1, "" or Nothing.
    ''' </summary>
    Public Function comboValorSeleccionado2(ByVal combo As ComboBox, ByVal tipo As eTipoCampo) As Object
        If combo.SelectedIndex = -1 Then
            Select Case tipo
                Case eTipoCampo.id
                    Return -1
                Case eTipoCampo.texto
                    Return ""
                Case Else
                    Return Nothing
            End Select
        End If
        Return valor(combo, combo.SelectedIndex, tipo)
    End Function

    ''' <summary>
    ''' Selects the item whose id (or text) is buscado; no item has the id -1, so -1 selects none.
    ''' </summary>
    Public Sub comboSeleccionarItem2(ByVal combo As ComboBox, ByVal buscado As Object, ByVal tipo As eTipoCampo)
        combo.SelectedIndex = -1
        For posicion As Integer = 0 To combo.Items.Count - 1
            If valor(combo, posicion, tipo).ToString = buscado.ToString Then
                combo.SelectedIndex = posicion
                Exit Sub
            End If
        Next
    End Sub

End Module
