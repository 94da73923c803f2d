using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading;
using System.Xml.Serialization;
using SMS_Messenger;
using Xunit;

public class WpfClientTests
{
    [Fact]
    public void ContactsWithGroupsRoundTripThroughXml()
    {
        // MainWindow keeps its contacts the same way: XmlSerializer over List<Contact>.
        var c = new Contact { Name = "Bob", Number = "555" };
        c.ContactGroups.Add(new Group { Name = "Work" });
        c.ContactGroups.Add(new Group { Name = "Home" });
        var xs = new XmlSerializer(typeof(List<Contact>));
        var sw = new StringWriter();
        xs.Serialize(sw, new List<Contact> { c, new Contact { Name = "Ann", Number = "1" } });
        var back = (List<Contact>)xs.Deserialize(new StringReader(sw.ToString()));
        Assert.Equal(new[] { "Bob (555) [Work,Home]", "Ann (1) []" }, back.Select(x => x.FullDescr));
    }

    [Fact]
    public void SortingByNameIgnoresCase()
    {
        var l = new List<Contact> { new Contact { Name = "bob" }, new Contact { Name = "Carl" }, new Contact { Name = "alice" } };
        l.Sort();
        Assert.Equal(new[] { "alice", "bob", "Carl" }, l.Select(x => x.Name));
    }

    [Fact]
    public void UpdateLeavesCreditsNullWhenServerUnreachable()
    {
        var s = new AppSettings();
        var done = new ManualResetEvent(false);
        s.PropertyChanged += (o, e) => done.Set();
        s.Update();
        Assert.True(done.WaitOne(60000));
        Assert.Null(s.CreditsLeft);
    }
}
