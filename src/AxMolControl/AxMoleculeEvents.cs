namespace AxMolControl
{


public class __Molecule_OKButtonClickEvent
{
    
    public bool aAOKClick;
    
    public __Molecule_OKButtonClickEvent(bool aAOKClick)
    {
        this.aAOKClick = aAOKClick;
    }
}

/// <summary>
/// This class handles events being fired by the control and translates them into
/// standard .NET event syntax.
/// </summary>
public class AxMoleculeEventMulticaster : MolControl.__Molecule
{
    
    /// <summary>
    /// Parent control that is hosting the ActiveX Control.  Needed in order to raise events on the parent.
    /// </summary>
    private AxMolecule parent;
    
    /// <summary>
    /// Constructor that takes the parental control as an argument.
    /// </summary>
    public AxMoleculeEventMulticaster(AxMolecule parent)
    {
        this.parent = parent;
    }
    
    /// <summary>
    /// Delegate for raising event
    /// </summary>
    public virtual void OKButtonClick(ref bool aAOKClick)
    {
        // The event object cannot hold a ref parameter, so the flag is copied in here and read
        // back after raising.
        __Molecule_OKButtonClickEvent __Molecule_OKButtonClick_event = new __Molecule_OKButtonClickEvent(aAOKClick);
        parent.RaiseOnOKButtonClick(parent, __Molecule_OKButtonClick_event);
        // Copies the flag back through the ref parameter so the component sees any change handlers
        // made; without this step, their changes would be lost.
        aAOKClick = __Molecule_OKButtonClick_event.aAOKClick;
    }
    
    /// <summary>
    /// Delegate for raising event
    /// </summary>
    public virtual void HelpButtonClick()
    {
        System.EventArgs e = new System.EventArgs();
        parent.RaiseOnHelpButtonClick(parent, e);
    }
}

public delegate void __Molecule_OKButtonClickEventHandler(object sender, __Molecule_OKButtonClickEvent e);
}
