// Stand-in for System.Management (WMI), which throws NotImplementedException under Mono. Same namespace and type
// names, in the assembly Wmi.Stub; only the members the program calls. Queries are answered by Cimv2 (Cimv2.cs)
// from this machine.
//
// WQL understood: SELECT <anything> FROM <class> [WHERE <property> = <value>] - the select list is not narrowed,
// the WHERE test compares the property's text with the value, ignoring case, as WQL compares strings.
// A query that is empty or not of that form, and a class Cimv2 does not answer, give an empty collection (not
// WMI's "Invalid query" ManagementException): the callers then run their own "nothing answered" path (WmiQuery's
// result code -1, the next query of SystemInfoForm). Reading a property the class does not have throws
// ManagementException "Not found", as WMI does; the callers guard those reads with Try.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Text.RegularExpressions;

namespace System.Management
{
    public class ManagementException : SystemException
    {
        public ManagementException(string message) : base(message)
        {
        }
    }

    public class ManagementScope
    {
        public ManagementScope(string path)
        {
        }
    }

    public class ObjectQuery
    {
        public ObjectQuery(string query)
        {
            QueryString = query;
        }

        internal string QueryString { get; }
    }

    public class ManagementObjectSearcher
    {
        private static readonly Regex Wql = new Regex(
            @"^\s*SELECT\s+.+?\s+FROM\s+(\w+)(?:\s+WHERE\s+(\w+)\s*=\s*(?:'([^']*)'|""([^""]*)""|(\S+)))?\s*$",
            RegexOptions.IgnoreCase | RegexOptions.Singleline);

        private readonly ObjectQuery _query;

        public ManagementObjectSearcher(string queryString) : this(null, new ObjectQuery(queryString))
        {
        }

        public ManagementObjectSearcher(ManagementScope scope, ObjectQuery query)
        {
            _query = query;
        }

        public ManagementObjectCollection Get()
        {
            var items = new List<ManagementBaseObject>();
            Match m = Wql.Match(_query.QueryString ?? "");
            if (!m.Success)
                return new ManagementObjectCollection(items);
            foreach (ManagementBaseObject o in Cimv2.Instances(m.Groups[1].Value))
            {
                if (m.Groups[2].Success)
                {
                    string wanted = m.Groups[3].Success ? m.Groups[3].Value : m.Groups[4].Success ? m.Groups[4].Value : m.Groups[5].Value;
                    object value;
                    if (!o.Values.TryGetValue(m.Groups[2].Value, out value) || value == null ||
                        !string.Equals(Convert.ToString(value, CultureInfo.InvariantCulture), wanted, StringComparison.OrdinalIgnoreCase))
                        continue;
                }
                items.Add(o);
            }
            return new ManagementObjectCollection(items);
        }
    }

    public class ManagementObjectCollection : IEnumerable
    {
        private readonly List<ManagementBaseObject> _items;

        internal ManagementObjectCollection(List<ManagementBaseObject> items)
        {
            _items = items;
        }

        public IEnumerator GetEnumerator()
        {
            return _items.GetEnumerator();
        }
    }

    public class ManagementBaseObject : IDisposable
    {
        internal readonly Dictionary<string, object> Values = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

        internal ManagementBaseObject(string className)
        {
            ClassName = className;
        }

        internal string ClassName { get; }

        public object this[string propertyName]
        {
            get
            {
                object value;
                if (propertyName == null || !Values.TryGetValue(propertyName, out value))
                    throw new ManagementException("Not found");
                return value;
            }
        }

        public void Dispose()
        {
        }
    }

    public class ManagementObject : ManagementBaseObject
    {
        internal ManagementObject(string className) : base(className)
        {
        }

        public object InvokeMethod(string methodName, object[] args)
        {
            return Cimv2.Invoke(this, methodName, args);
        }

        public ManagementObjectCollection GetRelated(string relatedClass)
        {
            return new ManagementObjectCollection(Cimv2.Related(this, relatedClass));
        }
    }

    public class ManagementClass : ManagementObject
    {
        /// <summary>path: a class name, optionally after a namespace and a colon (root\cimv2:Win32_Process).</summary>
        public ManagementClass(string path) : base(path == null ? "" : path.Substring(path.LastIndexOf(':') + 1))
        {
        }

        public ManagementObjectCollection GetInstances()
        {
            return new ManagementObjectCollection(Cimv2.Instances(ClassName));
        }
    }

    public static class ManagementDateTimeConverter
    {
        /// <summary>A CIM datetime (yyyyMMddHHmmss.ffffff+UUU, UUU the offset from UTC in minutes) as local time.</summary>
        public static DateTime ToDateTime(string dmtfDate)
        {
            if (dmtfDate == null || dmtfDate.Length < 25)
                throw new ArgumentOutOfRangeException(nameof(dmtfDate));
            var at = DateTime.ParseExact(dmtfDate.Substring(0, 21), "yyyyMMddHHmmss.ffffff", CultureInfo.InvariantCulture);
            int offset = int.Parse(dmtfDate.Substring(22, 3), CultureInfo.InvariantCulture) * (dmtfDate[21] == '-' ? -1 : 1);
            return DateTime.SpecifyKind(at.AddMinutes(-offset), DateTimeKind.Utc).ToLocalTime();
        }

        internal static string ToDmtfDateTime(DateTime local)
        {
            int offset = (int)TimeZoneInfo.Local.GetUtcOffset(local).TotalMinutes;
            return local.ToString("yyyyMMddHHmmss.ffffff", CultureInfo.InvariantCulture) + (offset < 0 ? "-" : "+") +
                   Math.Abs(offset).ToString("000", CultureInfo.InvariantCulture);
        }
    }
}
