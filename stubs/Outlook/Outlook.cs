// Stand-in for the Outlook object model (Microsoft.Office.Interop.Outlook), for the contact import of
// FIESOutlookContacts. Outlook is a host program that is not on this machine: the stand-in's session
// holds one Contacts folder, which starts empty and holds what is added to it (Items.Add).
using System.Collections;
using System.Collections.Generic;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlDefaultFolders { olFolderContacts = 10 }
    public enum OlItemType { olContactItem = 2 }

    public class Application
    {
        private readonly NameSpace session = new NameSpace();
        public NameSpace GetNamespace(string type) { return session; }
        public NameSpace Session { get { return session; } }
    }

    public class NameSpace
    {
        private readonly MAPIFolder contacts = new MAPIFolder("Contacts");
        public MAPIFolder GetDefaultFolder(OlDefaultFolders folder) { return contacts; }
    }

    public class MAPIFolder
    {
        public MAPIFolder(string name) { Name = name; Items = new Items(); }
        public string Name { get; private set; }
        public Items Items { get; private set; }
    }

    public class Items : IEnumerable
    {
        private readonly List<object> list = new List<object>();
        public int Count { get { return list.Count; } }
        // Outlook collections count from 1
        public object Item(int index) { return list[index - 1]; }
        public object Add(object type) { var c = new ContactItem(); list.Add(c); return c; }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    public class ContactItem
    {
        public string FullName { get; set; }
        public string Email1Address { get; set; }
        public string JobTitle { get; set; }
        public string BusinessTelephoneNumber { get; set; }
        public string HomeTelephoneNumber { get; set; }
        public string MobileTelephoneNumber { get; set; }
        public string BusinessAddress { get; set; }
        public string Body { get; set; }
    }
}
