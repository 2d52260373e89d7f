using System;

namespace PluginSystem
{
    /// <summary>
    /// The exception that is thrown when a space can't be found.
    /// </summary>
    public class SpaceNotFoundException : ApplicationException
    {
        /// <summary>
        /// Constructs an instance of the SpaceNotFoundException class.
        /// </summary>
        /// <param name="message">The message that describes the error</param>
        public SpaceNotFoundException(string message) : base(message)
        {
        }
    }
}
