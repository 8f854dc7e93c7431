// Stand-in for the camera's VCD property tree: exposure (absolute value and auto switch), gain and brightness (ranges),
// found by "item:element:interface" GUID paths; each keeps what is set on it.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using ICImagingControl3;

namespace StandInCamera
{
    public class VcdItems : VCDPropertyItems
    {
        private const string Value = "{B57D3000-0AC6-4819-A609-272A33140ACA}", Auto = "{B57D3001-0AC6-4819-A609-272A33140ACA}";
        private readonly List<VcdItem> items = new List<VcdItem>
        {
            new VcdItem("{90D5702E-E43B-4366-AAEB-7A7A10B448B4}", "Exposure", new VcdElement(Value, new VcdAbsoluteValue { Value = 1.0 / 30 }),
                new VcdElement(Auto, new VcdSwitch())),
            new VcdItem("{284C0E0F-010B-45BF-8291-09D90A459B28}", "Gain", new VcdElement(Value, new VcdRange(0, 1023, 0, 1))),
            new VcdItem("{284C0E06-010B-45BF-8291-09D90A459B28}", "Brightness", new VcdElement(Value, new VcdRange(0, 255, 0, 1))),
        };

        internal static bool Same(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);

        public IEnumerator GetEnumerator() => items.GetEnumerator();
        public void Update() { }
        public bool get_Supported(string itemName) => items.Any(i => Same(i.Name, itemName));
        public VCDPropertyItem FindItem(string itemID) => items.Find(i => Same(i.Id, itemID));

        public VCDPropertyElement FindElement(string elementPath)
        {
            string[] p = elementPath.Split(':');
            return p.Length == 2 ? items.Find(i => Same(i.Id, p[0]))?.Find(p[1]) : null;
        }

        public VCDPropertyInterface FindInterface(string interfacePath)
        {
            string[] p = interfacePath.Split(':');
            return p.Length == 3 ? items.Find(i => Same(i.Id, p[0]))?.Find(p[1])?.FindInterface(p[2]) : null;
        }

        public void Add(VCDPropertyItem item) => throw new NotImplementedException();
        public string Save() => throw new NotImplementedException();
        public void Load(string loadString) => throw new NotImplementedException();
    }

    public class VcdItem : VCDPropertyItem
    {
        internal readonly string Id, Name;
        private readonly VcdElement[] elements;

        public VcdItem(string id, string name, params VcdElement[] elements)
        {
            Id = id;
            Name = name;
            this.elements = elements;
        }

        internal VcdElement Find(string elementID) => elements.FirstOrDefault(e => VcdItems.Same(e.Id, elementID));
        public void Update() { }
        public void Save(ref string xml) => throw new NotImplementedException();
        public void Load(string data) => throw new NotImplementedException();
    }

    public class VcdElement : VCDPropertyElement
    {
        internal readonly string Id;
        private readonly VcdInterface[] interfaces;

        public VcdElement(string id, params VcdInterface[] interfaces)
        {
            Id = id;
            this.interfaces = interfaces;
        }

        public IEnumerator GetEnumerator() => interfaces.GetEnumerator();
        public VCDPropertyInterface FindInterface(string interfaceID) => interfaces.FirstOrDefault(i => VcdItems.Same(i.Id, interfaceID));
        public void Update() { }
    }

    public abstract class VcdInterface : VCDPropertyInterface
    {
        internal abstract string Id { get; }
        public void Update() { }
    }

    public class VcdRange : VcdInterface, VCDRangeProperty
    {
        private int value;

        public VcdRange(int min, int max, int def, int delta)
        {
            RangeMin = min;
            RangeMax = max;
            Default = value = def;
            Delta = delta;
        }

        internal override string Id => "{99B44940-BFE1-4083-ADA1-BE703F4B8E03}";
        public int RangeMin { get; }
        public int RangeMax { get; }
        public int Default { get; }
        public int Delta { get; }

        public int Value
        {
            get => value;
            set => this.value = value >= RangeMin && value <= RangeMax ? value
                : throw CameraControl.Error("The value " + value + " lies outside " + RangeMin + ".." + RangeMax + ".", CameraControl.E_INVALIDARG);
        }
    }

    public class VcdSwitch : VcdInterface, VCDSwitchProperty
    {
        internal override string Id => "{99B44940-BFE1-4083-ADA1-BE703F4B8E04}";
        public bool Available => true;
        public bool Switch { get; set; }
    }

    public class VcdAbsoluteValue : VcdInterface, VCDAbsoluteValueProperty
    {
        internal override string Id => "{99B44940-BFE1-4083-ADA1-BE703F4B8E08}";
        public double Value { get; set; }
    }
}
