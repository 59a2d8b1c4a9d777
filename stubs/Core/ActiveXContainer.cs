// Stand-in for the ActiveX hosting that the tool wrappers (AxM<Tool>) take as their base class.
// Mono's AxHost hosts nothing: it throws in SetVisibleCore and CreateHandle and never activates a
// control. This control keeps AxHost's types (the wrappers name them) but creates the engine
// registered under the wrapper's CLSID (an engine class of the Tools stand-in carrying that Guid),
// hands it out from GetOcx() through a late-bound dispatch proxy, and calls AttachInterfaces() as
// AxHost would. CreateSink() is not called: Mono's ConnectionPointCookie throws in its constructor
// and again in its finalizer, which ends the process, and no engine raises events.
using System;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using System.Windows.Forms;

namespace AxMatrox.ActiveMIL
{
    public class ActiveXContainer : AxHost
    {
        private readonly object ocx;

        protected ActiveXContainer(string clsid) : base(clsid)
        {
            ocx = Dispatch.Wrap(CreateEngine(clsid), typeof(object));
            AttachInterfaces();
        }

        /// <summary>Creates the engine whose class carries the CLSID, from the Tools stand-in.</summary>
        internal static object CreateEngine(string clsid)
        {
            var guid = new Guid(clsid);
            var engine = Assembly.Load("Tools").GetTypes()
                .FirstOrDefault(t => !t.IsImport && !t.IsInterface && t.GUID == guid && t.IsDefined(typeof(GuidAttribute), false));
            if (engine == null) throw new COMException("Class not registered: {" + clsid + "}");
            return Activator.CreateInstance(engine);
        }

        public new object GetOcx() { return ocx; }

        /// <summary>The engine behind a tool control (or behind a dispatch proxy); other objects as they are.</summary>
        internal static object Engine(object control)
        {
            object engine = control is ActiveXContainer container ? container.ocx : control;
            return RemotingServices.IsTransparentProxy(engine) ? ((Dispatch)RemotingServices.GetRealProxy(engine)).Target : engine;
        }

        /// <summary>The control shows nothing, so it needs no window.</summary>
        protected override void CreateHandle() { }

        protected override void SetVisibleCore(bool value) { }
    }

    /// <summary>
    /// Late-bound dispatch, as COM's IDispatch does it: the proxy casts to any interface and forwards
    /// each call by name to the object behind it; interface-typed results are wrapped the same way.
    /// </summary>
    internal class Dispatch : RealProxy, IRemotingTypeInfo
    {
        private readonly object target;

        private Dispatch(object target, Type type) : base(type.IsInterface ? type : typeof(IDispatchTarget)) { this.target = target; }

        internal static object Wrap(object target, Type type)
        {
            if (target == null || RemotingServices.IsTransparentProxy(target) || (type.IsInterface ? type.IsInstanceOfType(target) : type != typeof(object))) return target;
            return new Dispatch(target, type).GetTransparentProxy();
        }

        internal object Target { get { return target; } }

        public string TypeName { get; set; }

        /// <summary>Casts to the library's interfaces; a framework interface only where the object has it.</summary>
        public bool CanCastTo(Type fromType, object o)
        {
            return fromType.IsInstanceOfType(target) || (fromType.IsInterface && !fromType.Namespace.StartsWith("System"));
        }

        public override IMessage Invoke(IMessage msg)
        {
            var call = (IMethodCallMessage)msg;
            var args = call.Args;
            var method = target.GetType().GetMethods(BindingFlags.Public | BindingFlags.Instance)
                .Where(m => m.Name == call.MethodName && m.GetParameters().Length >= args.Length
                    && m.GetParameters().Skip(args.Length).All(p => p.IsOptional))
                .OrderBy(m => m.GetParameters().Length).FirstOrDefault();
            if (method == null)
                return new ReturnMessage(new NotImplementedException(target.GetType().Name + "." + call.MethodName), call);
            var passed = args.Concat(method.GetParameters().Skip(args.Length).Select(p => p.DefaultValue)).ToArray();
            for (int i = 0; i < args.Length; i++)
                passed[i] = ConvertArgument(passed[i], method.GetParameters()[i].ParameterType);
            try
            {
                object result = method.Invoke(target, passed);
                var returnType = ((MethodInfo)call.MethodBase).ReturnType;
                if (result != null && returnType.IsInterface) result = Wrap(result, returnType);
                return new ReturnMessage(result, passed.Take(args.Length).ToArray(), args.Length, call.LogicalCallContext, call);
            }
            catch (TargetInvocationException e)
            {
                return new ReturnMessage(e.InnerException, call);
            }
        }

        private static object ConvertArgument(object value, Type type)
        {
            if (type.IsByRef) type = type.GetElementType();
            if (value == null || type.IsInstanceOfType(value)) return value;
            if (type.IsEnum) return Enum.ToObject(type, value);
            if (value is IConvertible && typeof(IConvertible).IsAssignableFrom(type)) return Convert.ChangeType(value, type);
            return value;
        }

        private interface IDispatchTarget { }
    }
}
