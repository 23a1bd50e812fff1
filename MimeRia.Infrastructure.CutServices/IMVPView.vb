''' <summary>
''' View contract with a default-presenter factory, the show and close methods, and nested
''' parameterless delegate types for load, save and update handlers.
''' </summary>
Public Interface IMVPView

    Function DefaultPresenter() As IMVPPresenter

    Sub ShowDialog()
    Sub Show()
    Sub Close()

    Delegate Sub LoadViewFromModelEventHandler()

    Delegate Sub SaveToModelEventHandler()

    Delegate Sub ViewUpdatedEventHandler()

End Interface
