using System; 


namespace Objects.Messages
{
	///<summary>
	///Message Class : Management of the application messages
	///</summary>
	public class Message
	{
		#region Global declaration
		#region Members
		private string _description;
		private string _param;
		private string _param1;
		private string _param2;
		/// <summary>
		/// Only one of the four delegate slots is expected to be called; FunctionType is the only
		/// field here that could tell callers which one.
		/// </summary>
		private BLL.Delegate _function;
		#endregion
		#endregion
		#region Constructor
	 	public Message(){}
		#endregion
		#region Properties
		/// <summary>
		///Description of the object Message
		/// </summary>
		public string Description
		{
			get{ return _description;}
			set{_description = value;}
		}//End of Property Description
        /// <summary>
        ///first param of the function inside of the exception
        /// </summary>
        public  string Param
        {
            get { return _param; }
            set { _param = value; }
        }//End of Property Param
        /// <summary>
        ///second param of the function inside of the exception
        /// </summary>
        public string Param1
        {
            get { return _param1; }
            set { _param1 = value; }
        }//End of Property Param
        /// <summary>
        ///third param of the function inside of the exception
        /// </summary>
        public string Param2
        {
            get { return _param2; }
            set { _param2 = value; }
        }//End of Property Param
        /// <summary>
        ///delegate function associate with the message block
        /// </summary>
        public BLL.Delegate Function
        {
            get { return _function; }
            set { _function = value; }
        }//End of Property Function
        /// <summary>
        ///delegate for function with one param
        /// </summary>
        public BLL.DelegateParam FunctionParam
        {
            get { return _functionParam; }
            set { _functionParam = value; }
        }
        /// <summary>
        ///delegate for function with one param
        /// </summary>
        public BLL.DelegateParamInt FunctionParamInt
        {
            get { return _functionParamInt; }
            set { _functionParamInt = value; }
        }
        public BLL.DelegateDoubleParam FunctionDoubleParam
        {
            get { return _functionDoubleParam; }
            set { _functionDoubleParam = value; }
        }
        /// <summary>
        /// Free text with no validation; callers must agree on its values with whoever reads it.
        /// </summary>
        public string FunctionType
        {
            get { return _functionType; }
            set { _functionType = value; }
        }
		#endregion


        private BLL.DelegateParam _functionParam;
        private BLL.DelegateParamInt _functionParamInt;
        private BLL.DelegateDoubleParam _functionDoubleParam;
        private string _functionType;

    }
}
