using System;
using System.Reflection;

namespace Modules.Projects.Controls
{
    /// <summary>
    /// Late-bound access to the answer controls (Choice_*.ascx) that the Question controls of the
    /// question library, questionnaires and call-centre forms load by name: each control has its
    /// own class, with the same QuestionData property and Set/GetChoiceList methods.
    /// </summary>
    public static class GenericClass
    {
        /// <summary>
        /// Calls the public instance method of that name, without arguments.
        /// </summary>
        public static object InvokeMethod(object target, string methodName)
        {
            MethodInfo method = target.GetType().GetMethod(methodName, BindingFlags.Public | BindingFlags.Instance, null, Type.EmptyTypes, null);
            return method.Invoke(target, null);
        }

        /// <summary>
        /// Sets the public instance property of that name.
        /// </summary>
        public static void SetProperty(object target, string propertyName, object value)
        {
            PropertyInfo property = target.GetType().GetProperty(propertyName, BindingFlags.Public | BindingFlags.Instance);
            property.SetValue(target, value, null);
        }
    }
}
