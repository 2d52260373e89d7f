namespace PluginSystem
{
    /// <summary>
    /// A plugin form that the host starts with itself as its IHost.
    /// </summary>
    public interface IPlugin
    {
        void Initialize(IHost host);
    }
}
