/*
 * Checks the ActiveX wrapper's events and its state guard. Calling the multicaster's methods
 * raises the matching control events, with the control as sender, and a by-ref flag changed in a
 * handler flows back to the caller. Events with no handlers leave the flag untouched. Getting,
 * setting or calling a member before the ActiveX is attached throws InvalidActiveXStateException
 * naming that member.
 */
using System.Windows.Forms;
using AxMolControl;
using Xunit;

public class AxMoleculeTests
{
    [Fact]
    public void OKButtonClickRaisesTheEventAndHandsBackTheFlag()
    {
        var control = new AxMolecule();
        var multicaster = new AxMoleculeEventMulticaster(control);
        object sender = null;
        // Negating rather than setting true proves the handler saw the caller's value: false goes
        // in and true must come out.
        control.OKButtonClick += (s, e) => { sender = s; e.aAOKClick = !e.aAOKClick; };

        bool flag = false;
        multicaster.OKButtonClick(ref flag);

        Assert.True(flag);
        Assert.Same(control, sender);
    }

    [Fact]
    public void HelpButtonClickRaisesTheEvent()
    {
        var control = new AxMolecule();
        var multicaster = new AxMoleculeEventMulticaster(control);
        int raised = 0;
        control.HelpButtonClick += (s, e) => raised++;

        multicaster.HelpButtonClick();

        Assert.Equal(1, raised);
    }

    [Fact]
    public void EventsWithoutHandlersDoNothing()
    {
        var multicaster = new AxMoleculeEventMulticaster(new AxMolecule());
        bool flag = true;

        multicaster.OKButtonClick(ref flag);
        multicaster.HelpButtonClick();

        Assert.True(flag);
    }

    [Fact]
    public void MembersThrowBeforeTheActiveXIsAttached()
    {
        var control = new AxMolecule();

        // A getter, a setter and a method are each checked, and each exception's text must contain
        // that member's name.
        var get = Assert.Throws<AxHost.InvalidActiveXStateException>(() => control.MolecularWeight);
        Assert.Contains("MolecularWeight", get.ToString());
        var set = Assert.Throws<AxHost.InvalidActiveXStateException>(() => control.MolecularFormula = "H2O");
        Assert.Contains("MolecularFormula", set.ToString());
        var call = Assert.Throws<AxHost.InvalidActiveXStateException>(() => control.ShowAmbiguousAtoms());
        Assert.Contains("ShowAmbiguousAtoms", call.ToString());
    }
}
