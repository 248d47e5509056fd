/*
 * Sends text to a paired Bluetooth printer and lists paired device names for the shared
 * Xamarin.Forms code, which resolves IBlueToothService through the Dependency attribute without
 * touching Android types. Each print call finds a bonded device by name, opens its own RFCOMM
 * socket, writes the text as UTF-8 bytes and closes it.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Threading.Tasks;
using Xamarin.Forms;
using Android.Bluetooth;
using REstaurante.Droid;

[assembly: Dependency(typeof(AndroidBlueToothService))]
namespace REstaurante.Droid
{
    public class AndroidBlueToothService : IBlueToothService
    {
        /// <summary>
        /// Null on hardware without Bluetooth; every member reaches it through ?. so they return
        /// null or do nothing instead of throwing.
        /// </summary>
        BluetoothAdapter bluetoothAdapter = BluetoothAdapter.DefaultAdapter;

        public IList<string> GetDeviceList()
        {
            // Gives null, not an empty list, when there is no adapter.
            return bluetoothAdapter?.BondedDevices.Select(i => i.Name).ToList();
        }
        /// <summary>
        /// Follows the same steps as Print.
        /// </summary>
        public async Task Print2(string deviceName, string text)
        {
            var device = bluetoothAdapter?.BondedDevices.Where(bd => bd?.Name == deviceName).FirstOrDefault();
            BluetoothSocket socket = null;
            try
            {
                await Task.Delay(200);
                socket = device?.CreateRfcommSocketToServiceRecord(Java.Util.UUID.FromString("00001101-0000-1000-8000-00805f9b34fb"));
                socket?.Connect();
                var buffer = Encoding.UTF8.GetBytes(text);
                socket?.OutputStream.Write(buffer, 0, buffer.Length);
                socket?.Close();
            }
            catch (Exception ex)
            {
                // A failed connect or write still releases the socket.
                socket?.Close();
                throw ex;
            }
        }

        public async Task Print(string deviceName, string text)
        {
            // The first bonded device whose name matches exactly wins; with no match device stays
            // null, nothing is sent and the method returns without error.
            BluetoothDevice device = bluetoothAdapter?.BondedDevices.Where(bd => bd?.Name == deviceName).FirstOrDefault();
            BluetoothSocket socket = null;
            try
            {
                await Task.Delay(200);
                socket = device?.CreateRfcommSocketToServiceRecord(Java.Util.UUID.FromString("00001101-0000-1000-8000-00805f9b34fb"));
                // Connect and Write block the thread that resumes after the delay.
                socket?.Connect();
                var buffer = Encoding.UTF8.GetBytes(text);
                socket?.OutputStream.Write(buffer, 0, buffer.Length);
                socket?.Close();
            }
            catch (Exception ex)
            {
                // A failed connect or write still releases the socket.
                socket?.Close();
                throw ex;
            }
        }
    }
}
