// Stand-in for the annotation ActiveX control: the object behind SyneVel._DRalnoLix that the host
// creates for the control's class id. A RealProxy presents the control's wide interface and
// forwards each call to the RalnoLixEngine member of the same name and parameters; a member the
// engine lacks is not there, and says so.
using System;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using SyneVel;

namespace Stubs
{
    [Guid("B27DC3CE-FF81-4DCF-9B80-0E69D61BED2A")]
    public class RalnoLixControl : RealProxy, IRemotingTypeInfo
    {
        readonly RalnoLixEngine engine = new RalnoLixEngine();

        public RalnoLixControl() : base(typeof(_DRalnoLix))
        {
        }

        public string TypeName { get; set; }

        public bool CanCastTo(Type fromType, object o)
        {
            return fromType.IsAssignableFrom(typeof(_DRalnoLix)) || fromType.IsInstanceOfType(engine);
        }

        public override IMessage Invoke(IMessage msg)
        {
            IMethodCallMessage call = (IMethodCallMessage)msg;
            MethodInfo method = (MethodInfo)call.MethodBase;
            MethodInfo target = method.DeclaringType.IsInstanceOfType(engine) ? method
                : typeof(RalnoLixEngine).GetMethod(method.Name, method.GetParameters().Select(p => p.ParameterType).ToArray());
            if (target == null)
                return new ReturnMessage(new NotImplementedException("Annotation control stand-in: " + method.Name), call);
            object[] args = call.Args;
            try
            {
                object result = target.Invoke(engine, args);
                return new ReturnMessage(result, args, args.Length, call.LogicalCallContext, call);
            }
            catch (TargetInvocationException e)
            {
                return new ReturnMessage(e.InnerException, call);
            }
        }
    }
}
