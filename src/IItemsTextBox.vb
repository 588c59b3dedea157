''' <summary>
''' Declares one action, ItemsClick, that every implementing type must provide.
''' </summary>
Public Interface IItemsTextBox
    Sub ItemsClick()
End Interface
