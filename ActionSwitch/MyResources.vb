Namespace My.Resources
    ''' <summary>
    ''' The project's resources from Resources.resx: each character's addresses and action names.
    ''' </summary>
    <HideModuleName()>
    Friend Module Resources
        ''' <summary>
        ''' The manager looks up the base name "ActionSwitch.Resources" in the assembly that defines
        ''' this module; the tests build a manager with the same name against the ActionSwitch
        ''' assembly, so renaming the resource file breaks both.
        ''' </summary>
        Private ReadOnly Manager As New Global.System.Resources.ResourceManager("ActionSwitch.Resources", GetType(Resources).Assembly)
        ''' <summary>
        ''' Each property is read once, when the module is first used, and stays Nothing if the
        ''' named resource is missing. An Addresses text holds one "hex|label" line per row, read by
        ''' AddressLabelPair.
        ''' </summary>
        Friend ReadOnly Property SonicActionAddresses As String = Manager.GetString("SonicActionAddresses")
        ''' <summary>
        ''' An ActionList text holds one action name per line; the byte at each address of that
        ''' character is an index into this list.
        ''' </summary>
        Friend ReadOnly Property SonicActionList As String = Manager.GetString("SonicActionList")
        Friend ReadOnly Property TailsActionAddresses As String = Manager.GetString("TailsActionAddresses")
        Friend ReadOnly Property TailsActionList As String = Manager.GetString("TailsActionList")
        Friend ReadOnly Property KnuxActionAddresses As String = Manager.GetString("KnuxActionAddresses")
        Friend ReadOnly Property KnuxActionList As String = Manager.GetString("KnuxActionList")
        Friend ReadOnly Property AmyActionAddresses As String = Manager.GetString("AmyActionAddresses")
        Friend ReadOnly Property AmyActionList As String = Manager.GetString("AmyActionList")
        Friend ReadOnly Property GammaActionAddresses As String = Manager.GetString("GammaActionAddresses")
        Friend ReadOnly Property GammaActionList As String = Manager.GetString("GammaActionList")
        Friend ReadOnly Property BigActionAddresses As String = Manager.GetString("BigActionAddresses")
        Friend ReadOnly Property BigActionList As String = Manager.GetString("BigActionList")
    End Module
End Namespace
