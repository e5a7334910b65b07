/*
 * Shows alert and confirmation pop-ups in an ASP.NET WebForms app. It stores the text, and for
 * confirmations a callback delegate with its arguments, in the Message object kept in session,
 * then sends the browser a script that opens MessageAlert.aspx or MessageConfirmation.aspx in a
 * small fixed window. Methods without the Post suffix hand that script to Anthem for client-side
 * evaluation, while the Post variants write a script block straight into the HTTP response. Every
 * pop-up call needs the session entries "Message" (already holding a Message object) and
 * "SitePath", and the window is opened only after the values are stored. The class also sends HTML
 * mail with selected files attached through SmtpClient, deletes those files afterwards and writes
 * byte buffers to disk.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using Objects;
using System.Net.Mail;

namespace BLL
{
    /// <summary>
    /// Stateless helper with only static members. Every pop-up method changes the same session-held
    /// Message object, so two calls in one request leave only the later text and delegate. Fields
    /// that one overload does not set keep whatever an earlier call stored.
    /// </summary>
    public class MessageManager
    {
        /// <summary>
        /// Empty constructor; the class keeps no instance state, so callers use the static methods
        /// directly.
        /// </summary>
        public MessageManager()
        {
        }

        /// <summary>
        /// Confirmation with a parameterless delegate and a text looked up from resources. The
        /// session value under "Message" must already be a Message object: if the key is missing,
        /// the cast yields null and the first assignment throws NullReferenceException.
        /// ResourceManager.GetObject returns null for an unknown code, so a misspelled messageCode
        /// also throws, before any window script is queued.
        /// </summary>
        public static void Confirm(Delegate function, string messageCode)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";
            // string.Format gets no arguments and the text holds no braces, so it returns the
            // script unchanged. The URL is built as "/" + SitePath + "/Modules/...", so with
            // SitePath "app" it becomes "/app/Modules/Messages/WebUI/MessageConfirmation.aspx". A
            // missing SitePath entry throws NullReferenceException. The window handle is kept in
            // the global gobjWin variable.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));                   
        }
        /// <summary>
        /// Works like the two-argument overload but appends label directly to the resource text
        /// with no separator. A text "Delete item: " and label "Invoice 12" give "Delete item:
        /// Invoice 12", so any spacing must come from the resource string or the label.
        /// </summary>
        public static void Confirm(Delegate function, string messageCode,string label)
        {            
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString()+label;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        /// <summary>
        /// Takes the final text as given instead of a resource code, so no lookup occurs and a null
        /// message is stored as is. Putting the text first is what tells this overload apart from
        /// the messageCode one, since both take a string and a Delegate.
        /// </summary>
        public static void Confirm(string message, Delegate function)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        /// <summary>
        /// Stores a one-string-argument delegate in FunctionParam and its argument in Param, tagged
        /// "FUNCTIONPARAM". The plain Function field is left untouched, so the tag is what tells
        /// which delegate field holds the current callback.
        /// </summary>
        public static void Confirm(DelegateParam function,string param, string messageCode)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param = param;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONPARAM";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }

        /// <summary>
        /// Integer variant: the int goes into the same string Param field through ToString, so 42
        /// is stored as "42". The delegate goes to FunctionParamInt with the tag
        /// "FUNCTIONPARAMINT", and whoever invokes it must parse Param back to an int.
        /// </summary>
        public static void Confirm(DelegateParamInt function,int param, string messageCode)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionParamInt = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param = param.ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONPARAMINT";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        /// <summary>
        /// Combines the one-string-argument delegate with the resource text plus an appended label,
        /// joined the same way as in the other label overloads.
        /// </summary>
        public static void Confirm(DelegateParam function,string param, string messageCode, string label)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString()+label;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param = param;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONPARAM";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        /// <summary>
        /// Literal-text version of the one-string-argument confirmation; message comes first in the
        /// parameter list, unlike the messageCode overloads where the text comes last.
        /// </summary>
        public static void Confirm(string message, DelegateParam function, string param)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param = param;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONPARAM";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }

        /// <summary>
        /// Stores a two-string-argument delegate in FunctionDoubleParam with its arguments in
        /// Param1 and Param2. The single Param field is not touched and keeps any earlier value.
        /// </summary>
        public static void Confirm(DelegateDoubleParam function, string param1, string param2, string messageCode)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionDoubleParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param1 = param1;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param2 = param2;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONDOUBLEPARAM";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        /// <summary>
        /// Double-argument confirmation whose text is the resource string for messageCode followed
        /// directly by label.
        /// </summary>
        public static void Confirm(DelegateDoubleParam function,string param1, string param2, string messageCode, string label)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionDoubleParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString()+label;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param1 = param1;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param2 = param2;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONDOUBLEPARAM";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        /// <summary>
        /// Double-argument confirmation using message verbatim as the text, with no resource
        /// lookup.
        /// </summary>
        public static void Confirm(string message, DelegateDoubleParam function,string param1, string param2)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionDoubleParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param1 = param1;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param2 = param2;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONDOUBLEPARAM";
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }

       /// <summary>
       /// Alert sets only Description. No delegate or FunctionType is written, so those fields keep
       /// whatever an earlier confirmation stored. The window opened is MessageAlert.aspx, named
       /// 'Alert', rather than the confirmation page.
       /// </summary>
       public static void Alert(string messageCode)
        {            
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageAlert.aspx','Alert','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        /// <summary>
        /// Alert whose text is the resource string followed directly by label.
        /// </summary>
        public static void Alert(string messageCode,string label)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString()+label;
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageAlert.aspx','Alert','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }
        /// <summary>
        /// Alert that shows message exactly as passed, with no resource lookup.
        /// </summary>
        public static void AlertMsg(string message)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageAlert.aspx','Alert','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');"));
        }

        /// <summary>
        /// Alert with a window size chosen by the caller that opens
        /// MessageRequiredQuestionsAlert.aspx instead of MessageAlert.aspx. The parameters come
        /// height first, while the script uses width first.
        /// </summary>
        public static void AlertMsg(string message, int height, int width)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            // Width and height are used twice: concatenated into the query string and substituted
            // into {0} and {1} of the window features. For width 500 and height 400, the URL ends
            // "?Width=500&Height=400" and the features read "width=500,height=400"; left and top
            // stay fixed at 300 and 150.
            Anthem.Manager.AddScriptForClientSideEval(string.Format("gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageRequiredQuestionsAlert.aspx?Width=" + width + "&Height=" + height + "','Alert','left=300,top=150,width={0},height={1},toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');", width, height));
        }

        /// <summary>
        /// The Post variants set the same session fields as their Confirm and Alert counterparts
        /// but emit the script by writing raw HTML into the current response instead of handing it
        /// to Anthem.
        /// </summary>
        public static void ConfirmPost(Delegate function, string messageCode)
        {            
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";
            // The body-and-script fragment is written at the moment of the call, so it lands
            // wherever the response output stands at that point. The browser runs it when it
            // parses that part of the response.
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }
        /// <summary>
        /// Posted confirmation with label appended to the resource text without a separator.
        /// </summary>
        public static void ConfirmPost(Delegate function, string messageCode, string label)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString()+label;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }
        /// <summary>
        /// Posted confirmation using message verbatim; the text comes before the delegate to tell
        /// it apart from the messageCode overload.
        /// </summary>
        public static void ConfirmPost(string message, Delegate function)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Function = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTION";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }
        /// <summary>
        /// Posted one-string-argument confirmation; fills FunctionParam and Param and tags the
        /// entry "FUNCTIONPARAM".
        /// </summary>
        public static void ConfirmPost(DelegateParam function,string param, string messageCode)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param = param;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONPARAM";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }

        /// <summary>
        /// Posted integer confirmation; the int is stored as its ToString text in Param, so 7
        /// becomes "7", under the tag "FUNCTIONPARAMINT".
        /// </summary>
        public static void ConfirmPost(DelegateParamInt function, int param, string messageCode)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionParamInt = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param = param.ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONPARAMINT";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }

        /// <summary>
        /// Posted one-string-argument confirmation with label appended to the resource text.
        /// </summary>
        public static void ConfirmPost(DelegateParam function, string param, string messageCode, string label)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString()+label;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param = param;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONPARAM";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }
        /// <summary>
        /// Posted one-string-argument confirmation using message verbatim.
        /// </summary>
        public static void ConfirmPost(string message, DelegateParam function, string param)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param = param;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONPARAM";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }

        /// <summary>
        /// Posted two-argument confirmation; Param1 and Param2 carry the arguments and
        /// FunctionDoubleParam the delegate.
        /// </summary>
        public static void ConfirmPost(DelegateDoubleParam function, string param1, string param2,string messageCode)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionDoubleParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param1 = param1;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param2 = param2;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONDOUBLEPARAM";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }
        /// <summary>
        /// Posted two-argument confirmation with label appended to the resource text.
        /// </summary>
        public static void ConfirmPost(DelegateDoubleParam function, string param1, string param2, string messageCode, string label)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionDoubleParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString()+label;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param1 = param1;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param2 = param2;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONDOUBLEPARAM";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }
        /// <summary>
        /// Posted two-argument confirmation using message verbatim.
        /// </summary>
        public static void ConfirmPost(string message, DelegateDoubleParam function, string param1, string param2)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionDoubleParam = function;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param1 = param1;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Param2 = param2;
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).FunctionType = "FUNCTIONDOUBLEPARAM";
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageConfirmation.aspx','Confirmation','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>"); 
        }

        /// <summary>
        /// Posted alert using the resource text for messageCode; like Alert, it leaves the delegate
        /// fields unchanged.
        /// </summary>
        public static void AlertPost(string messageCode)
        {            
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString();
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageAlert.aspx','Alert','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }
        /// <summary>
        /// Posted alert with label appended to the resource text.
        /// </summary>
        public static void AlertPost(string messageCode,string label)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = Resources.Messages.ResourceManager.GetObject(messageCode).ToString()+label;
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageAlert.aspx','Alert','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }
        /// <summary>
        /// Posted alert using message verbatim.
        /// </summary>
        public static void AlertMsgPost(string message)
        {
            ((Objects.Messages.Message)HttpContext.Current.Session["Message"]).Description = message;
            HttpContext.Current.Response.Write("<body><script>gobjWin=window.open('/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Messages/WebUI/MessageAlert.aspx','Alert','left=300,top=150,width=350,height=200,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');</script></body>");
        }

        /// <summary>
        /// Sends an HTML mail and returns "OK" on success or a localized error text otherwise. No
        /// exception escapes for address or sending failures, so callers must compare the result
        /// with "OK". Recipients come from a semicolon-separated to string, and only selected items
        /// of lstJoinFiles are attached, each Value being a file path.
        /// </summary>
        public static string SendMail(string from, string to, string body, string subject, List<System.Web.UI.WebControls.ListItem> lstJoinFiles)
        {
            MailMessage outlook = new MailMessage();
            SmtpClient s = new SmtpClient();

            // The empty-string check does not catch null. A null from or to passes here, then
            // throws inside the first try, which still returns MsgMustEnterAddresses.
            if (from != "" && to != "")
            {
                try
                {
                    string[] vToTemp = to.Split(';');
                    MailAddress mp1 = new MailAddress(from);
                    outlook.From = mp1;
                    for (int i = 0; i < vToTemp.Length; i++)
                    {
                        outlook.To.Add(vToTemp[i]);
                    }
                    outlook.Subject = subject;
                    outlook.Priority = MailPriority.High;
                }
                catch
                {
                    // Any failure while building the sender, recipients or subject is reported as
                    // missing addresses, whatever the exception was.
                    return Resources.Messages.MsgMustEnterAddresses;
                }
                outlook.IsBodyHtml = true;
                outlook.Body = body;
                try
                {
                    // The SMTP host comes from CommunManager's parameter lookup for code "06". No
                    // port or credentials are set here, so SmtpClient takes those from its
                    // defaults or from configuration.
                    s.Host = BLL.CommunManager.ParametersGet("Code", "06").Value.ToString();

                    // Unselected items are skipped; their files stay on disk until ClearJoinFiles
                    // removes them.
                    foreach (System.Web.UI.WebControls.ListItem li in lstJoinFiles)
                    {
                        if (li.Selected == true)
                        {
                            // Attachment(path) opens the file, so a missing or locked file throws
                            // here and is reported through the sending-error branch.
                            outlook.Attachments.Add(new Attachment(li.Value));
                        }
                    }

                    s.Send(outlook);
                    // Disposing the message after a successful send also disposes its attachments.
                    // This releases the files they opened, so ClearJoinFiles can delete them
                    // afterwards.
                    outlook.Dispose();
                }
                catch (Exception ex)
                {
                    // The returned text is the localized sending-error message followed by the
                    // exception's own message, such as one for an unreachable host.
                    return Resources.Messages.MsgSendingMailError + ex.Message;
                }
            }
            else
            {
                return Resources.Messages.MsgMustEnterAddresses;
            }
            // Reached only when both try blocks completed without an exception.
            return "OK";
        }
        /// <summary>
        /// CheckBoxList overload of SendMail: it cleans the recipient string before splitting,
        /// skips empty entries and names each attachment after the item's display text. Otherwise
        /// its results and error texts match the list overload.
        /// </summary>
        public static string SendMail(string from, string to, string body, string subject, System.Web.UI.WebControls.CheckBoxList chbJoinFiles)
        {
            MailMessage outlook = new MailMessage();
            SmtpClient s = new SmtpClient();

            if (from != "" && to != "")
            {
                try
                {
                    to = to.Replace("\n", "");
                    to = to.Replace("\r", "");
                    to = to.Trim();
                    string[] vToTemp = to.Split(';');
                    MailAddress mp1 = new MailAddress(from);

                    outlook.From = mp1;

                    for (int i = 0; i < vToTemp.Length; i++)
                    {
                        // The empty entry from a trailing or doubled semicolon is skipped here
                        // instead of making To.Add throw.
                        if (vToTemp[i] != "")
                        {
                            outlook.To.Add(vToTemp[i]);
                        }
                    }

                    outlook.Subject = subject;
                    outlook.Priority = MailPriority.High;
                }
                catch
                {
                    return Resources.Messages.MsgMustEnterAddresses;
                }

                outlook.IsBodyHtml = true;
                outlook.Body = body;
                try
                {
                    s.Host = BLL.CommunManager.ParametersGet("Code", "06").Value.ToString();

                    foreach (System.Web.UI.WebControls.ListItem li in chbJoinFiles.Items)
                    {
                        if (li.Selected == true)
                        {
                            Attachment _Attachment = new Attachment(li.Value);
                            // The attachment takes the checkbox text as its name, so recipients
                            // see that label rather than the file name from the path on disk.
                            _Attachment.Name = li.Text;

                            outlook.Attachments.Add(_Attachment);
                        }
                    }

                    s.Send(outlook);
                    outlook.Dispose();
                }
                catch (Exception ex)
                {
                    return Resources.Messages.MsgSendingMailError + ex.Message;
                }
            }
            else
            {
                return Resources.Messages.MsgMustEnterAddresses;
            }
            return "OK";
        }
        /// <summary>
        /// Deletes the file behind every item in the list, selected or not. The list itself is left
        /// unchanged, so callers must clear it themselves if its entries should not be reused.
        /// </summary>
        public static void ClearJoinFiles(List<System.Web.UI.WebControls.ListItem> lstJoinFiles)
        {
            foreach (System.Web.UI.WebControls.ListItem li in lstJoinFiles)
            {
                // Items whose path no longer exists are skipped, so files that are already gone
                // cause no error. A file still held open, for example by an attachment not yet
                // disposed, makes Delete throw and stops the loop, leaving the later files in
                // place.
                if (System.IO.File.Exists(li.Value))
                {
                    System.IO.FileInfo fi = new System.IO.FileInfo(li.Value);
                    if (fi.Exists) fi.Delete();
                }
            }
        }
        /// <summary>
        /// CheckBoxList version: deletes the file of every item, checked or not, then empties the
        /// list.
        /// </summary>
        public static void ClearJoinFiles(System.Web.UI.WebControls.CheckBoxList ChbJoinFile)
        {
            foreach (System.Web.UI.WebControls.ListItem li in ChbJoinFile.Items)
            {
                if (System.IO.File.Exists(li.Value))
                {
                    System.IO.FileInfo fi = new System.IO.FileInfo(li.Value);
                    if (fi.Exists) fi.Delete();
                }
            }
            
            // The list is cleared only after the loop finishes. If a delete throws, the items
            // remain and the call can be repeated.
            ChbJoinFile.Items.Clear();
        }

        /// <summary>
        /// Writes the whole buffer to path, creating the file or overwriting an existing one.
        /// Buffer is passed by ref but never reassigned, so the caller's array is unchanged. An
        /// empty array yields a zero-length file, and a null array throws NullReferenceException
        /// when its Length is read.
        /// </summary>
        public static void UpLoadFile(string path, ref byte[] Buffer)
        {
            // Every exception is passed on to the caller, so a failed write is not taken for
            // success.
            try
            {
                // FileMode.Create creates the file, or truncates an existing one, before any data
                // is written. An existing file is therefore already emptied if the later write
                // fails.
                System.IO.FileStream fs = new System.IO.FileStream(path, System.IO.FileMode.Create);
                fs.Write(Buffer, 0, Buffer.Length);
                // Flush and Close push the bytes to disk; Dispose after Close has no further
                // effect.
                fs.Flush();
                fs.Close();
                fs.Dispose();
            }catch { throw; }            
        }
}
}
