// Stand-in for the host's WMI service (System.Management): a weak-named assembly loaded in place of
// Mono's, whose WMI members throw NotImplementedException. It holds only the members the parts call.
// The Plug and Play devices are the lines of the file "pnp-devices.txt" in the current folder, one
// device Name a line ("<converter name> (COMn)"), written there by the simulated controller.
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace System.Management
{
    public class ObjectQuery
    {
        public string QueryString { get; set; }
    }

    public class ManagementBaseObject
    {
        private readonly Dictionary<string, object> properties;

        internal ManagementBaseObject(string name)
        {
            properties = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase) { { "Name", name } };
        }

        public object this[string propertyName] { get { return GetPropertyValue(propertyName); } }

        public object GetPropertyValue(string propertyName)
        {
            object value;
            if (!properties.TryGetValue(propertyName, out value))
                throw new ManagementException("Not found");
            return value;
        }
    }

    public class ManagementObject : ManagementBaseObject
    {
        internal ManagementObject(string name) : base(name) { }
    }

    public class ManagementException : SystemException
    {
        public ManagementException(string message) : base(message) { }
    }

    public class ManagementObjectCollection : IEnumerable
    {
        private readonly List<ManagementObject> items;

        internal ManagementObjectCollection(IEnumerable<string> names)
        {
            items = names.Select(n => new ManagementObject(n)).ToList();
        }

        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }

        internal static IEnumerable<string> Devices()
        {
            const string file = "pnp-devices.txt";
            return File.Exists(file) ? File.ReadAllLines(file).Where(l => l.Length > 0) : Enumerable.Empty<string>();
        }
    }

    public class ManagementObjectSearcher
    {
        public ObjectQuery Query { get; } = new ObjectQuery();

        // Applies the query's "Name like '...'" condition (WQL: % any run, _ any one character).
        public ManagementObjectCollection Get()
        {
            var like = Regex.Match(Query.QueryString ?? "", @"Name\s+like\s+'([^']*)'", RegexOptions.IgnoreCase);
            var names = ManagementObjectCollection.Devices();
            if (like.Success)
            {
                var pattern = "^" + Regex.Escape(like.Groups[1].Value).Replace("%", ".*").Replace("_", ".") + "$";
                names = names.Where(n => Regex.IsMatch(n, pattern, RegexOptions.IgnoreCase));
            }
            return new ManagementObjectCollection(names);
        }
    }

    public class ManagementClass
    {
        public ManagementClass(string path) { }

        public ManagementObjectCollection GetInstances()
        {
            return new ManagementObjectCollection(ManagementObjectCollection.Devices());
        }
    }
}
