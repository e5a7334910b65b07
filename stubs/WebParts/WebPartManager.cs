// Stand-in for System.Web.UI.WebControls.WebParts.WebPartManager (ASP.NET Web Parts), absent
// from Mono's System.Web. It renders nothing; its work is the StaticConnections. As in
// ASP.NET, they are activated when the page raises LoadComplete: after Load and after the
// postback events (where providers take a new selection), before PreRender (where consumers
// show what they were given). For each connection in order, the provider control (found by
// ProviderID) has its [ConnectionProvider] method called, and the result is handed to the
// [ConnectionConsumer] method of the consumer control (found by ConsumerID).
using System;
using System.ComponentModel;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Web.UI;

namespace System.Web.UI.WebControls.WebParts
{
    [ParseChildren(true)]
    [PersistChildren(false)]
    [NonVisualControl]
    public class WebPartManager : Control
    {
        private WebPartConnectionCollection staticConnections;

        [DefaultValue(null)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [MergableProperty(false)]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        public WebPartConnectionCollection StaticConnections
        {
            get { return staticConnections ?? (staticConnections = new WebPartConnectionCollection()); }
        }

        protected override void OnInit(EventArgs e)
        {
            base.OnInit(e);
            if (Page != null)
                Page.LoadComplete += new EventHandler(OnPageLoadComplete);
        }

        private void OnPageLoadComplete(object sender, EventArgs e)
        {
            if (staticConnections == null)
                return;
            foreach (WebPartConnection connection in staticConnections)
                ActivateConnection(connection);
        }

        private void ActivateConnection(WebPartConnection connection)
        {
            Control provider = FindPart(connection.ProviderID);
            if (provider == null)
                throw new InvalidOperationException(String.Format(
                    "The provider '{0}' of connection '{1}' is not on the page.", connection.ProviderID, connection.ID));
            Control consumer = FindPart(connection.ConsumerID);
            if (consumer == null)
                throw new InvalidOperationException(String.Format(
                    "The consumer '{0}' of connection '{1}' is not on the page.", connection.ConsumerID, connection.ID));

            MethodInfo providerMethod = FindConnectionMethod(provider, typeof(ConnectionProviderAttribute), 0, connection.ID);
            MethodInfo consumerMethod = FindConnectionMethod(consumer, typeof(ConnectionConsumerAttribute), 1, connection.ID);
            Type consumerType = consumerMethod.GetParameters()[0].ParameterType;
            if (!consumerType.IsAssignableFrom(providerMethod.ReturnType))
                throw new InvalidOperationException(String.Format(
                    "Connection '{0}': the provider '{1}' gives {2}, the consumer '{3}' takes {4}.",
                    connection.ID, connection.ProviderID, providerMethod.ReturnType, connection.ConsumerID, consumerType));

            object data = Invoke(providerMethod, provider, null);
            Invoke(consumerMethod, consumer, new object[] { data });
        }

        private static object Invoke(MethodInfo method, object target, object[] arguments)
        {
            try
            {
                return method.Invoke(target, arguments);
            }
            catch (TargetInvocationException ex)
            {
                // The exception of the control's own method is passed on as it was thrown.
                ExceptionDispatchInfo.Capture(ex.InnerException).Throw();
                throw;
            }
        }

        private static MethodInfo FindConnectionMethod(Control control, Type attributeType, int parameterCount, string connectionID)
        {
            MethodInfo found = null;
            foreach (MethodInfo method in control.GetType().GetMethods(BindingFlags.Public | BindingFlags.Instance))
            {
                if (!method.IsDefined(attributeType, true) || method.GetParameters().Length != parameterCount)
                    continue;
                if (found != null)
                    throw new InvalidOperationException(String.Format(
                        "Connection '{0}': '{1}' has more than one {2} method.", connectionID, control.ID, attributeType.Name));
                found = method;
            }
            if (found == null)
                throw new InvalidOperationException(String.Format(
                    "Connection '{0}': '{1}' has no {2} method.", connectionID, control.ID, attributeType.Name));
            return found;
        }

        // The parts in the zones come first; any other control of the page with that ID after.
        private Control FindPart(string id)
        {
            if (String.IsNullOrEmpty(id) || Page == null)
                return null;
            Control found = FindInZones(Page, id);
            return found ?? FindById(Page, id);
        }

        private static Control FindInZones(Control root, string id)
        {
            foreach (Control child in root.Controls)
            {
                Control found = child is WebPartZone ? FindById(child, id) : FindInZones(child, id);
                if (found != null)
                    return found;
            }
            return null;
        }

        private static Control FindById(Control root, string id)
        {
            foreach (Control child in root.Controls)
            {
                if (child.ID == id)
                    return child;
                Control found = FindById(child, id);
                if (found != null)
                    return found;
            }
            return null;
        }
    }
}
