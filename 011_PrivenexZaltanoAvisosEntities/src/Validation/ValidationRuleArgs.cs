using System.Xml.Serialization;

namespace Privenex.ZaltanoAvisos.Entities.Validation
{
    /// <summary>
    /// This class provides event arguments data to validation rule handlers.
    /// </summary>
    public class ValidationRuleArgs
    {
        /// <summary>
        /// Normal constructor that sets the property name that is being validated
        /// and sets the friendly name to be the same as the property name.
        /// </summary>
        /// <param name="propertyName">The name of the property that a rule is being validated against.</param>
        public ValidationRuleArgs(string propertyName)
        {
            _propertyName = propertyName;
            // With only a property name, messages use the property name as the display name.
            _friendlyName = propertyName;
        }

        /// <summary>
        /// Normal constructor that sets the property name and the friendly name of 
        /// the data being validated by the rule.
        /// </summary>
        /// <param name="propertyName">The name of the data property being validated.</param>
        /// <param name="friendlyName">A friendly name to be used in messages about the validation rule.</param>
        public ValidationRuleArgs(string propertyName, string friendlyName)
        {
            _propertyName = propertyName;
            _friendlyName = friendlyName;
        }

        /// <summary>
        /// This property is used by rule handlers to associate object "state" with a specific
        /// rule args instances.
        /// </summary>
        [XmlIgnore()]
        public object Tag
        {
            // Not serialized to XML, so any state kept here is lost on XML round-trip.
            get { return _tag; }
            set { _tag = value; }
        }

        /// <summary>
        /// Don't use this property. Used internally
        /// </summary>
        public string PropertyName
        {
            get { return _propertyName; }
        }

        /// <summary>
        /// This property defines a description of the rule to be used in messages 
        /// and other general communication from the rule to other components. 
        /// </summary>
        public string Description
        {
            get { return _description; }
            set { _description = value; }
        }

        /// <summary>
        /// This property defines a friendly name to be used in messages to identifiy
        /// the data being validated by a rule.
        /// </summary>
        public string FriendlyName
        {
            get { return _friendlyName; }
            set { _friendlyName = value; }
        }

        /// <summary>
        /// Internal variable that stores the name of the property being validated
        /// represented by the rule.
        /// </summary>
        private string _propertyName;

        /// <summary>
        /// Internal variable that stores the description of the rule.
        /// </summary>
        private string _description;
        private object _tag;

        /// <summary>
        /// Internal variable that stores the friendly name of the data being validated 
        /// by the rule.  This is used in messages and other general communications.
        /// </summary>
        private string _friendlyName;

        /// <summary>
        /// Overrides base.ToString() and returns the name of the property
        /// being validated.
        /// </summary>
        /// <returns></returns>
        public override string ToString()
        {
            // Only the property name is returned, not the friendly name or description.
            return _propertyName;
        }
    }
}
