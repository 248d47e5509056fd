/*
 * Declares a contract for listing device names and asynchronously sending text to a device chosen
 * by name.
 */
using System.Collections.Generic;
using System.Threading.Tasks;

namespace REstaurante
{
    public interface IBlueToothService
    {
        IList<string> GetDeviceList();
        Task Print(string deviceName, string text);
        Task Print2(string deviceName, string text);
    }
}
