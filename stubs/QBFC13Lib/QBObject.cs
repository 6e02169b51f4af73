// Stand-in for the desktop accounting program's COM SDK (QBFC13Lib): the one object behind every SDK
// interface. An object is an XML element of a request or an answer; the class made at run time for an
// interface hands each property to QBGet/QBSet and each method to QBCall, which work from the member's
// name and type alone, so a new interface needs only its declaration.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Reflection.Emit;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace QBFC13Lib
{
    /// <summary>
    /// Backs every SDK interface with one XML element, where the real library uses native COM
    /// objects. Wrap builds a sealed runtime class once per interface and caches it under a lock.
    /// The generated members send property reads to QBGet, property writes to QBSet and other
    /// method calls to QBCall, and all three act on Node by the member's name. In an answer,
    /// reading a missing child gives null; in a request, the first read creates the child element.
    /// </summary>
    public class QBObject : IQBBase
    {
        /// <summary>The element this object reads and writes.</summary>
        public XElement Node { get; private set; }
        /// <summary>True in an answer: an element that is not there reads as Nothing instead of being made.</summary>
        public bool IsAnswer { get; private set; }
        /// <summary>The interface this object was made for.</summary>
        public Type Face { get; private set; }

        /// <summary>
        /// Gives only this element's XML, with no XML declaration, qbxml version instruction or
        /// QBXML root. The real library's ToXMLString on a message set returns a whole qbXML
        /// document that carries these.
        /// </summary>
        public string ToXMLString() => Node.ToString();

        public static T Wrap<T>(XElement node, bool answer) => (T)Wrap(typeof(T), node, answer);

        public static object Wrap(Type face, XElement node, bool answer)
        {
            if (node == null) return null;
            Type type;
            lock (Made)
                if (!Made.TryGetValue(face, out type)) Made[face] = type = Make(face);
            var o = (QBObject)Activator.CreateInstance(type);
            o.Node = node; o.IsAnswer = answer; o.Face = face;
            return o;
        }

        public object QBGet(string name, Type type)
        {
            if (name == "Count") return Items().Count();
            if (name == "ortype") return EnumValue(type, Node.Elements().Select(e => e.Name.LocalName).FirstOrDefault());
            if (Face == typeof(IMsgSetResponse)) return Wrap(type, Node, true);
            // A message set's request list is the set itself; a request's Detail is the request object.
            if (Face == typeof(IMsgSetRequest) && name == "RequestList") return Wrap(type, Node, false);
            if (Face == typeof(IRequest) && name == "Detail")
                return Wrap(typeof(QBObject).Assembly.GetType("QBFC13Lib.I" + Regex.Replace(Node.Name.LocalName, "Rq$", "")), Node, false);
            if (Face == typeof(IResponse))
                switch (name)
                {
                    case "StatusCode": return (int)Node.Attribute("statusCode");
                    case "StatusMessage": return (string)Node.Attribute("statusMessage");
                    case "StatusSeverity": return (string)Node.Attribute("statusSeverity");
                    case "Type": return Wrap(type, Node, true);
                    case "Detail":
                        var face = typeof(QBObject).Assembly.GetType("QBFC13Lib." + (string)Node.Attribute("detail"));
                        if (face == null || !Node.HasElements) return null;
                        return Wrap(face, face.GetMethod("GetAt") != null ? Node : Node.Elements().First(), true);
                }
            var child = Node.Element(name);
            if (!type.IsInterface) return Value(child?.Value, type);
            if (child == null)
            {
                if (IsAnswer) return null;
                Node.Add(child = new XElement(name));
            }
            return Wrap(type, child, IsAnswer);
        }

        /// <summary>The elements a list holds: a request list holds only the requests of its message set.</summary>
        IEnumerable<XElement> Items() => Face == typeof(IRequestList) ? Node.Elements().Where(e => e.Name.LocalName.EndsWith("Rq")) : Node.Elements();

        public void QBSet(string name, object value) => Node.SetElementValue(name, Text(value));

        public object QBCall(string name, Type type, object[] args)
        {
            switch (name)
            {
                case "GetValue":
                    if (Face == typeof(IQBENResponseTypeType))
                        return Enum.TryParse("rt" + Node.Name.LocalName, out ENResponseType rt) ? rt : ENResponseType.rtNA;
                    if (Face == typeof(IQBTimeIntervalType))
                    {
                        var m = Regex.Match(Node.Value, @"^(-?)PT(\d+)H(\d+)M(\d+)S$");
                        for (int i = 0; i < 3; i++) args[i] = m.Success ? short.Parse(m.Groups[i + 2].Value) : (short)0;
                        args[3] = m.Groups[1].Value == "-";
                        return null;
                    }
                    return Value(Node.Value, type);
                case "SetValue":
                    if (Face == typeof(IQBTimeIntervalType))
                        Node.Value = string.Format("{3}PT{0}H{1}M{2}S", args[0], args[1], args[2], (bool)args[3] ? "-" : "");
                    else Node.Value = Text(args[0]);
                    return null;
                case "GetAsString": return Node.Value;
                case "SetAsString": Node.Value = (string)args[0]; return null;
                case "IsSet": return Node.Value.Length > 0;
                case "IsEmpty": return Node.Value.Length == 0;
                case "SetEmpty": Node.Value = ""; return null;
                case "Unset": Node.Remove(); return null;
                // Returns one fixed limit for every field in this stub. The real library reports
                // the maximum length that the qbXML specification sets for that particular field.
                case "GetMaxLength": return 4095;
                case "ClearRequests": Node.Elements().Where(e => e.Name.LocalName.EndsWith("Rq")).Remove(); return null;
                case "Add":
                case "AddAsString": Node.Add(new XElement("Item", Text(args[0]))); return null;
                case "Append":
                    var item = new XElement(type.Name.Substring(1));
                    Node.Add(item);
                    return Wrap(type, item, IsAnswer);
                case "GetAt":
                    var at = Items().ElementAt((int)args[0]);
                    return type.IsInterface ? Wrap(type, at, IsAnswer) : Value(at.Value, type);
            }
            if (name.StartsWith("Append") && name.EndsWith("Rq"))
            {
                var rq = new XElement(name.Substring(6));
                Node.Add(rq);
                return Wrap(type, rq, false);
            }
            if (name.StartsWith("Put")) { Node.SetAttributeValue(name.Substring(3), Text(args[0])); return null; }
            // A method name that no case above handles throws here, where the real library
            // implements the member.
            throw new NotSupportedException(Face.Name + "." + name);
        }

        /// <summary>The text a value is kept as: dates as yyyy-MM-dd, enums by their name without its prefix.</summary>
        public string Text(object value)
        {
            switch (value)
            {
                case null: return "";
                case DateTime d: return Face == typeof(IQBDateType) ? d.ToString("yyyy-MM-dd") : d.ToString("s");
                case bool b: return b ? "true" : "false";
                case Enum e: return Regex.Replace(e.ToString(), "^[a-z]+", "");
                default: return Convert.ToString(value, CultureInfo.InvariantCulture);
            }
        }

        public static object Value(string text, Type type)
        {
            if (type == typeof(string) || type == typeof(object)) return text ?? "";
            if (string.IsNullOrEmpty(text)) return type.IsValueType ? Activator.CreateInstance(type) : null;
            if (type.IsEnum) return EnumValue(type, text);
            if (type == typeof(bool)) return text == "true" || text == "True" || text == "1";
            if (type == typeof(DateTime)) return DateTime.Parse(text, CultureInfo.InvariantCulture);
            return Convert.ChangeType(text, type, CultureInfo.InvariantCulture);
        }

        static object EnumValue(Type type, string text)
        {
            foreach (var n in Enum.GetNames(type))
                if (n == text || Regex.Replace(n, "^[a-z]+", "") == text) return Enum.Parse(type, n);
            return int.TryParse(text, out int i) ? Enum.ToObject(type, i) : Activator.CreateInstance(type);
        }

        static readonly Dictionary<Type, Type> Made = new Dictionary<Type, Type>();
        static ModuleBuilder module;

        /// <summary>
        /// Makes a class that implements the interface (and those it extends) on QBObject. Each member is
        /// public under its own name, so late-bound callers find it too; a name met twice is implemented privately.
        /// </summary>
        static Type Make(Type face)
        {
            if (module == null)
                module = AppDomain.CurrentDomain.DefineDynamicAssembly(new AssemblyName("QBFC13Lib.Objects"), AssemblyBuilderAccess.Run)
                    .DefineDynamicModule("QBFC13Lib.Objects");
            var tb = module.DefineType("QBFC13Lib.Objects." + face.Name, TypeAttributes.Public | TypeAttributes.Sealed, typeof(QBObject), new[] { face });
            var names = new HashSet<string>(typeof(QBObject).GetMembers().Select(m => m.Name));
            var getter = typeof(QBObject).GetMethod("QBGet");
            var setter = typeof(QBObject).GetMethod("QBSet");
            var caller = typeof(QBObject).GetMethod("QBCall");
            var typeOf = typeof(Type).GetMethod("GetTypeFromHandle");
            foreach (var f in new[] { face }.Concat(face.GetInterfaces()).Where(i => i != typeof(IQBBase)))
            {
                var built = new Dictionary<MethodInfo, MethodBuilder>();
                foreach (var m in f.GetMethods())
                {
                    bool open = names.Add(m.Name);
                    var ps = m.GetParameters();
                    var mb = tb.DefineMethod(open ? m.Name : f.Name + "." + m.Name,
                        (open ? MethodAttributes.Public : MethodAttributes.Private) | MethodAttributes.Virtual | MethodAttributes.Final |
                        MethodAttributes.HideBySig | MethodAttributes.NewSlot | (m.IsSpecialName ? MethodAttributes.SpecialName : 0),
                        m.ReturnType, ps.Select(p => p.ParameterType).ToArray());
                    var il = mb.GetILGenerator();
                    il.Emit(OpCodes.Ldarg_0);
                    if (m.IsSpecialName && m.Name.StartsWith("set_"))
                    {
                        il.Emit(OpCodes.Ldstr, m.Name.Substring(4));
                        il.Emit(OpCodes.Ldarg_1);
                        if (ps[0].ParameterType.IsValueType) il.Emit(OpCodes.Box, ps[0].ParameterType);
                        il.Emit(OpCodes.Call, setter);
                    }
                    else
                    {
                        bool get = m.IsSpecialName && m.Name.StartsWith("get_");
                        il.Emit(OpCodes.Ldstr, get ? m.Name.Substring(4) : m.Name);
                        il.Emit(OpCodes.Ldtoken, m.ReturnType == typeof(void) ? typeof(object) : m.ReturnType);
                        il.Emit(OpCodes.Call, typeOf);
                        LocalBuilder args = null;
                        if (!get)
                        {
                            args = il.DeclareLocal(typeof(object[]));
                            il.Emit(OpCodes.Ldc_I4, ps.Length);
                            il.Emit(OpCodes.Newarr, typeof(object));
                            il.Emit(OpCodes.Stloc, args);
                            for (int i = 0; i < ps.Length; i++)
                            {
                                var t = ps[i].ParameterType.IsByRef ? ps[i].ParameterType.GetElementType() : ps[i].ParameterType;
                                il.Emit(OpCodes.Ldloc, args);
                                il.Emit(OpCodes.Ldc_I4, i);
                                il.Emit(OpCodes.Ldarg, i + 1);
                                if (ps[i].ParameterType.IsByRef) il.Emit(OpCodes.Ldobj, t);
                                if (t.IsValueType) il.Emit(OpCodes.Box, t);
                                il.Emit(OpCodes.Stelem_Ref);
                            }
                            il.Emit(OpCodes.Ldloc, args);
                        }
                        il.Emit(OpCodes.Call, get ? getter : caller);
                        for (int i = 0; i < ps.Length; i++)
                        {
                            if (!ps[i].ParameterType.IsByRef) continue;
                            var t = ps[i].ParameterType.GetElementType();
                            il.Emit(OpCodes.Ldarg, i + 1);
                            il.Emit(OpCodes.Ldloc, args);
                            il.Emit(OpCodes.Ldc_I4, i);
                            il.Emit(OpCodes.Ldelem_Ref);
                            il.Emit(OpCodes.Unbox_Any, t);
                            il.Emit(OpCodes.Stobj, t);
                        }
                        if (m.ReturnType == typeof(void)) il.Emit(OpCodes.Pop);
                        else il.Emit(OpCodes.Unbox_Any, m.ReturnType);
                    }
                    il.Emit(OpCodes.Ret);
                    tb.DefineMethodOverride(mb, m);
                    built[m] = mb;
                }
                foreach (var p in f.GetProperties())
                {
                    if (!names.Add(p.Name) || built[p.GetMethod ?? p.SetMethod].IsPrivate) continue;
                    var pb = tb.DefineProperty(p.Name, PropertyAttributes.None, p.PropertyType, null);
                    if (p.GetMethod != null) pb.SetGetMethod(built[p.GetMethod]);
                    if (p.SetMethod != null) pb.SetSetMethod(built[p.SetMethod]);
                }
            }
            return tb.CreateType();
        }
    }
}
