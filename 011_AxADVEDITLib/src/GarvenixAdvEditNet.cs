namespace AxADVEDITLib {

    #region LED
    /// <summary>
    /// Event delegate for ValueChanged.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for ValueChanged.</param>
    public delegate void _IAdvLEDEvents_ValueChangedEventHandler(object sender, _IAdvLEDEvents_ValueChangedEvent e);

    /// <summary>
    /// Event delegate for ValueChanging.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for ValueChanging</param>
    public delegate void _IAdvLEDEvents_ValueChangingEventHandler(object sender, _IAdvLEDEvents_ValueChangingEvent e);

    /// <summary>
    /// Event delegate for IncDecButtonClicked.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for IncDecButtonClicked.</param>
    public delegate void _IAdvLEDEvents_IncDecButtonClickedEventHandler(object sender, _IAdvLEDEvents_IncDecButtonClickedEvent e);

    /// <summary>
    /// Event delegate for Error.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for Error.</param>
    public delegate void _IAdvLEDEvents_ErrorEventHandler(object sender, _IAdvLEDEvents_ErrorEvent e);

    /// <summary>
    /// Event delegate for MouseMove.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for MouseMove.</param>
    public delegate void _IAdvLEDEvents_MouseMoveEventHandler(object sender, _IAdvLEDEvents_MouseMoveEvent e);

    /// <summary>
    /// Event delegate for MouseDown.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for MouseDown.</param>
    public delegate void _IAdvLEDEvents_MouseDownEventHandler(object sender, _IAdvLEDEvents_MouseDownEvent e);

    /// <summary>
    /// Event delegate for MouseUp.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for MouseUp.</param>
    public delegate void _IAdvLEDEvents_MouseUpEventHandler(object sender, _IAdvLEDEvents_MouseUpEvent e);


    #endregion

    #region Number Box
    /// <summary>
    /// Event delegate for ValueChanged.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for ValueChanged.</param>
    public delegate void _IAdvNumEditEvents_ValueChangedEventHandler(object sender, _IAdvNumEditEvents_ValueChangedEvent e);

    /// <summary>
    /// Event delegate for ValueChanging.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for ValueChanging</param>
    public delegate void _IAdvNumEditEvents_ValueChangingEventHandler(object sender, _IAdvNumEditEvents_ValueChangingEvent e);

    /// <summary>
    /// Event delegate for IncDecButtonClicked.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for IncDecButtonClicked.</param>
    public delegate void _IAdvNumEditEvents_IncDecButtonClickedEventHandler(object sender, _IAdvNumEditEvents_IncDecButtonClickedEvent e);

    /// <summary>
    /// Event delegate for Error.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for Error.</param>
    public delegate void _IAdvNumEditEvents_ErrorEventHandler(object sender, _IAdvNumEditEvents_ErrorEvent e);

    /// <summary>
    /// Event delegate for KeyDown.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for KeyDown.</param>
    public delegate void _IAdvNumEditEvents_KeyDownEventHandler(object sender, _IAdvNumEditEvents_KeyDownEvent e);

    /// <summary>
    /// Event delegate for KeyUp.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for KeyUp.</param>
    public delegate void _IAdvNumEditEvents_KeyUpEventHandler(object sender, _IAdvNumEditEvents_KeyUpEvent e);

    /// <summary>
    /// Event delegate for MouseMove.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for MouseMove.</param>
    public delegate void _IAdvNumEditEvents_MouseMoveEventHandler(object sender, _IAdvNumEditEvents_MouseMoveEvent e);

    /// <summary>
    /// Event delegate for MouseDown.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for MouseDown.</param>
    public delegate void _IAdvNumEditEvents_MouseDownEventHandler(object sender, _IAdvNumEditEvents_MouseDownEvent e);

    /// <summary>
    /// Event delegate for MouseUp.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for MouseUp.</param>
    public delegate void _IAdvNumEditEvents_MouseUpEventHandler(object sender, _IAdvNumEditEvents_MouseUpEvent e);

    /// <summary>
    /// Event delegate for KeyPress.
    /// </summary>
    /// <param name="sender">The publisher of the event.</param>
    /// <param name="e">Event arguments for KeyPress.</param>
    public delegate void _IAdvNumEditEvents_KeyPressEventHandler(object sender, _IAdvNumEditEvents_KeyPressEvent e);

    #endregion
}
