/*
 * Tests the COM event plumbing without a real control. A fake connection point container hands
 * back one recording connection point, so each test can inspect which interface id the provider
 * requested, which sinks it advised and which cookies it unadvised. The sink helper is also tested
 * on its own to show it calls only the delegates set on it.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using MolControl;
using Xunit;

#pragma warning disable 618
public class MoleculeEventTests
{
    /// <summary>
    /// Records advised sinks and unadvised cookies. Cookies are 1-based positions in Advised, so
    /// the first sink gets 1 and the second gets 2.
    /// </summary>
    class ConnectionPoint : UCOMIConnectionPoint
    {
        public readonly List<object> Advised = new List<object>();
        public readonly List<int> Unadvised = new List<int>();
        public Guid Requested;

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            Advised.Add(pUnkSink);
            pdwCookie = Advised.Count;
        }

        public void Unadvise(int dwCookie) { Unadvised.Add(dwCookie); }
        public void GetConnectionInterface(out Guid pIID) { pIID = Requested; }
        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC) { ppCPC = null; }
        public void EnumConnections(out UCOMIEnumConnections ppEnum) { ppEnum = null; }
    }

    class Container : UCOMIConnectionPointContainer
    {
        public readonly ConnectionPoint Point = new ConnectionPoint();

        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum) { ppEnum = null; }

        /// <summary>
        /// Remembers the requested interface id so tests can compare it, and always returns the
        /// same point.
        /// </summary>
        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
        {
            Point.Requested = riid;
            ppCP = Point;
        }
    }

    [Fact]
    public void SinkHelperRoutesEventsToItsDelegates()
    {
        var sink = new __Molecule_SinkHelper();
        int help = 0;
        sink.m_OKButtonClickDelegate = (ref bool click) => click = true;
        sink.m_HelpButtonClickDelegate = () => help++;

        bool flag = false;
        sink.OKButtonClick(ref flag);
        sink.HelpButtonClick();

        Assert.True(flag);
        Assert.Equal(1, help);
    }

    [Fact]
    public void SinkHelperWithoutDelegatesDoesNothing()
    {
        var sink = new __Molecule_SinkHelper();
        bool flag = false;

        sink.OKButtonClick(ref flag);
        sink.HelpButtonClick();

        Assert.False(flag);
    }

    [Fact]
    public void AddingAHandlerAdvisesASinkOnTheMoleculeEventInterface()
    {
        var container = new Container();
        __Molecule_Event events = new __Molecule_EventProvider(container);
        bool flag = false;

        events.OKButtonClick += (ref bool click) => click = true;

        // The id the provider builds from its bytes must equal the GUID of __Molecule.
        Assert.Equal(typeof(__Molecule).GUID, container.Point.Requested);
        var sink = Assert.IsType<__Molecule_SinkHelper>(Assert.Single(container.Point.Advised));
        Assert.Equal(1, sink.m_dwCookie);
        sink.OKButtonClick(ref flag);
        Assert.True(flag);
    }

    [Fact]
    public void RemovingAHandlerUnadvisesTheCookieOfItsFirstMatchOnly()
    {
        var container = new Container();
        __Molecule_Event events = new __Molecule_EventProvider(container);
        __Molecule_HelpButtonClickEventHandler help = () => { };
        __Molecule_OKButtonClickEventHandler ok = (ref bool click) => { };

        events.HelpButtonClick += help;
        events.OKButtonClick += ok;
        events.HelpButtonClick += help;
        events.HelpButtonClick -= help;
        events.OKButtonClick -= ok;

        // Help gets cookie 1, ok gets 2 and the second help gets 3. Removing help unadvises the
        // first match, cookie 1, and leaves the second help sink in place. Removing ok then
        // unadvises 2. The count stayed above 1 both times, so ReleaseComObject is never reached.
        Assert.Equal(new[] { 1, 2 }, container.Point.Unadvised);
    }
}
