// Stand-in for Android's launcher, compiled into the app's exe: starts the activity marked
// [Activity(MainLauncher = true)] as the device does (it constructs it and calls OnCreate), then
// hands the screen the user's actions from standard input.
using System;
using System.Linq;
using System.Reflection;
using Xamarin.Forms.Platform.Android;

namespace Android.App
{
    public static class Launcher
    {
        public static Screen Start()
        {
            Type main = typeof(Launcher).Assembly.GetTypes().First(t => t.GetCustomAttribute<ActivityAttribute>()?.MainLauncher == true);
            Activity activity = (Activity)Activator.CreateInstance(main);
            main.GetMethod("OnCreate", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(activity, new object[] { null });
            return Screen.Current;
        }

        static void Main()
        {
            Start().Run(Console.In, Console.Out);
        }
    }
}
