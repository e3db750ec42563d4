/*
 * Checks how the event providers use a connection point container. A fake plays both the container
 * and the point, recording lookups, advise cookies and unadvise calls. The first test shows one
 * lookup serving several handlers and removal by the matching cookie. The second shows the last
 * removal unadvising before the release of the point.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using activelock1884;
using Xunit;

public class EventProviderTests
{
    /// <summary>A connection point container that records what the provider asks of it.</summary>
    class FakeContainer : IConnectionPointContainer, IConnectionPoint
    {
        public int Finds;
        public readonly List<int> Advised = new List<int>();
        public readonly List<int> Unadvised = new List<int>();
        public Guid Asked;
        /// <summary>
        /// Advise hands out cookies counting up from 100, so the first handler gets 100 and the
        /// second 101. The assertions rely on these exact numbers.
        /// </summary>
        int next = 100;

        /// <summary>
        /// Returns itself as the point, so one object records both the lookup and the advise calls.
        /// </summary>
        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { Finds++; Asked = riid; ppCP = this; }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = next++; Advised.Add(pdwCookie); }
        public void Unadvise(int dwCookie) => Unadvised.Add(dwCookie);
        public void GetConnectionInterface(out Guid pIID) => throw new NotSupportedException();
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => throw new NotSupportedException();
        public void EnumConnections(out IEnumConnections ppEnum) => throw new NotSupportedException();
    }

    [Fact]
    public void FirstAddFindsThePointAndRemoveUnadvisesOnlyTheMatchingHandler()
    {
        var fake = new FakeContainer();
        __ActiveLock_Event events = new __ActiveLock_EventProvider(fake);
        __ActiveLock_RegistrationEventHandler a = (ref bool ok) => { }, b = (ref bool ok) => { ok = true; };
        events.Registration += a;
        events.Registration += b;
        // Two adds but one find, because the point is looked up only on the first add.
        Assert.Equal(1, fake.Finds);
        Assert.Equal(typeof(__ActiveLock).GUID, fake.Asked);
        Assert.Equal(new[] { 100, 101 }, fake.Advised);
        events.Registration -= b;
        // Only b's cookie, 101, is unadvised, and a stays connected under 100.
        Assert.Equal(new[] { 101 }, fake.Unadvised);
        // This handler was never added, so its removal matches nothing and the list stays
        // unchanged.
        events.Transference -= (ref bool ok, ref string key) => { };
        Assert.Equal(new[] { 101 }, fake.Unadvised);
    }

    [Fact]
    public void RemovingTheLastUnadvisesItAndReleasesThePoint()
    {
        var fake = new FakeContainer();
        __BlowFish_Event events = new __BlowFish_EventProvider(fake);
        __BlowFish_ProgressEventHandler p = (ref int percent) => { };
        events.Progress += p;
        // The release is tried on the point: a managed fake is no COM object, so ReleaseComObject refuses it.
        Assert.Throws<ArgumentException>(() => events.Progress -= p);
        // The unadvise of cookie 100 still happened, even though the release after it threw.
        Assert.Equal(new[] { 100 }, fake.Unadvised);
        Assert.Equal(typeof(__BlowFish).GUID, fake.Asked);
    }
}
