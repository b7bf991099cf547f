''' <summary>
''' Status light: a disabled button whose back colour shows whether it is on or off.
''' </summary>
Public Class littlelight

   Private _IsOn As Boolean = False
   Private _OnColor As Color = Color.LightGreen
   Private _OffColor As Color = Color.DarkGray

   ''' <summary>
   ''' Retrieves or Sets the light to Green (True) or Gray (False)
   ''' </summary>
   Public Property IsOn() As Boolean
      Get
         Return _IsOn
      End Get
      Set(ByVal value As Boolean)
         TurnOnOff(value)
      End Set
   End Property

   ''' <summary>
   ''' Turns the light on or off
   ''' </summary>
   Public Sub TurnOnOff(ByVal value As Boolean)
      ' This is the only place that sets _IsOn, so the flag and the colour always change together.
      If value Then
         light.BackColor = _OnColor
         _IsOn = True
      Else
         light.BackColor = _OffColor
         _IsOn = False
      End If

   End Sub

   Public Property OnColor As Color
      Get
         Return _OnColor
      End Get
      Set(value As Color)
         _OnColor = value
         ' Reapplies the current state so a new colour shows at once without toggling.
         TurnOnOff(_IsOn)
      End Set
   End Property

   Public Property OffColor As Color
      Get
         Return _OffColor
      End Get
      Set(value As Color)
         _OffColor = value
         TurnOnOff(_IsOn)
      End Set
   End Property


End Class
