// Stand-in for the device's screen: shows the running app as text and takes a user's actions, one
// a line: show, type NAME TEXT, tap TEXT|NAME|IMAGE, check NAME, pick NAME INDEX, select LIST INDEX,
// tab TITLE, refresh NAME, back (Android's back key) and quit. Alerts are printed when raised.
// After each action the main loop runs until the app's pending work is done, then the visible
// page is printed: the top popup, else the top modal page, else MainPage.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Rg.Plugins.Popup.Services;
using Xamarin.Forms.Internals;

namespace Xamarin.Forms.Platform.Android
{
    public class Screen
    {
        /// <summary>
        /// Work still pending after 30 seconds is left in the queue and the page is printed anyway;
        /// a device has no such limit.
        /// </summary>
        static readonly TimeSpan Limit = TimeSpan.FromSeconds(30);

        public static Screen Current { get; private set; }

        readonly Application app;
        readonly MainLoop loop;
        readonly StringBuilder printed = new StringBuilder();
        Page shown;

        /// <summary>What the start or the last action printed.</summary>
        public string Last { get; private set; }

        Screen(Application app, MainLoop loop)
        {
            this.app = app;
            this.loop = loop;
            // An exception escaping posted work is printed and the loop goes on, where on Android
            // an unhandled exception ends the app.
            loop.Crashed = e => Print("ERRO: " + e.GetBaseException().Message);
            // As on Android, a new MainPage takes the place of the modal pages shown above the old one.
            app.PropertyChanged += (sender, e) =>
            {
                if (e.PropertyName == nameof(Application.MainPage))
                    while (app.MainPage.Navigation.ModalStack.Count > 0)
                        app.MainPage.Navigation.PopModalAsync(false);
            };
            MessagingCenter.Subscribe<Page, AlertArguments>(this, Page.AlertSignalName, (page, alert) =>
            {
                Print("ALERTA " + alert.Title + ": " + alert.Message);
                // Every alert is answered at once with false, as if cancelled, where a device
                // waits for the user's choice.
                alert.SetResult(false);
            });
        }

        internal static void Start(Application app, MainLoop loop)
        {
            if (Current != null)
                MessagingCenter.Unsubscribe<Page, AlertArguments>(Current, Page.AlertSignalName);
            PopupNavigation.Instance.PopAllAsync();
            Current = new Screen(app, loop);
            Current.Settle(app.SendStart);
        }

        public void Run(TextReader input, TextWriter output)
        {
            output.Write(Last);
            string line;
            while ((line = input.ReadLine()) != null)
            {
                output.Write(Act(line));
                if (line.Trim() == "quit")
                    return;
            }
            Act("quit");
        }

        public string Act(string line)
        {
            string[] words = line.Trim().Split(' ', 2);
            if (words[0] == "quit")
            {
                printed.Clear();
                shown?.SendDisappearing();
                app.SendSleep();
                loop.RunUntilIdle(Limit);
                return Last = printed.ToString();
            }
            Settle(() => Do(words));
            return Last;
        }

        void Settle(Action action)
        {
            printed.Clear();
            try
            {
                action();
            }
            catch (Exception e)
            {
                Print("ERRO: " + e.GetBaseException().Message);
            }
            do
                loop.RunUntilIdle(Limit);
            while (Update());
            Print(Show() + "\n");
            Last = printed.ToString();
        }

        void Do(string[] words)
        {
            // The argument is the rest of the line; type, pick and select take a name before it.
            string arg = words.Length > 1 ? words[1] : "";
            string[] named = arg.Split(' ', 2);
            string rest = named.Length > 1 ? named[1] : "";
            switch (words[0])
            {
                case "show":
                    break;
                case "type":
                    Find<InputView>(named[0]).Text = rest;
                    break;
                case "tap":
                    Element target = Elements(Visible()).FirstOrDefault(e =>
                        e is Button b && (b.Text == arg || b.StyleId == arg) ||
                        e is ImageButton i && ((i.Source as FileImageSource)?.File == arg || i.StyleId == arg));
                    if (target is Button button)
                        button.SendClicked();
                    else if (target is ImageButton image)
                        image.SendClicked();
                    else
                        throw new ArgumentException("nada para tocar: " + arg);
                    break;
                case "check":
                    Find<CheckBox>(arg).IsChecked ^= true;
                    break;
                case "pick":
                    Find<Picker>(named[0]).SelectedIndex = int.Parse(rest);
                    break;
                case "select":
                    Find<ListView>(named[0]).NotifyRowTapped(int.Parse(rest), null);
                    break;
                case "tab":
                    TabbedPage tabs = (TabbedPage)shown;
                    tabs.CurrentPage = tabs.Children.First(c => c.Title == arg);
                    break;
                case "refresh":
                    Find<RefreshView>(arg).IsRefreshing = true;
                    break;
                case "back":
                    if (PopupNavigation.Instance.PopupStack.Count > 0)
                        PopupNavigation.Instance.PopAsync();
                    else if (app.MainPage.Navigation.ModalStack.Count > 0)
                        app.MainPage.Navigation.PopModalAsync();
                    break;
                default:
                    throw new ArgumentException("ação desconhecida: " + words[0]);
            }
        }

        /// <summary>Shows the page on top, as the platform does: Appearing, and its alerts let through.</summary>
        bool Update()
        {
            bool changed = false;
            Page page = app.MainPage.Navigation.ModalStack.LastOrDefault() ?? app.MainPage;
            if (page != shown)
            {
                shown?.SendDisappearing();
                shown = page;
                page.SendAppearing();
                changed = true;
            }
            foreach (Page visible in new[] { page, (page as TabbedPage)?.CurrentPage, PopupNavigation.Instance.PopupStack.LastOrDefault() })
            {
                if (visible != null && !visible.IsPlatformEnabled)
                {
                    visible.IsPlatformEnabled = true;
                    changed = true;
                }
            }
            return changed;
        }

        Page Visible()
        {
            Page page = PopupNavigation.Instance.PopupStack.LastOrDefault() ?? shown;
            return (page as TabbedPage)?.CurrentPage ?? page;
        }

        T Find<T>(string name) where T : Element
        {
            return Elements(Visible()).OfType<T>().FirstOrDefault(e => e.StyleId == name || e.ClassId == name)
                ?? throw new ArgumentException("não há " + name);
        }

        static IEnumerable<Element> Elements(Element element)
        {
            if (element is VisualElement visual && !visual.IsVisible)
                yield break;
            yield return element;
            if (element is ListView)
                yield break;
            foreach (Element child in ((IElementController)element).LogicalChildren)
                foreach (Element e in Elements(child))
                    yield return e;
        }

        string Show()
        {
            StringBuilder text = new StringBuilder();
            Page page = PopupNavigation.Instance.PopupStack.LastOrDefault() ?? shown;
            text.Append("== ").AppendLine(page.GetType().Name);
            if (page is TabbedPage tabs)
                text.AppendLine("abas: " + string.Join(" | ", tabs.Children.Select(c => c == tabs.CurrentPage ? "[" + c.Title + "]" : c.Title)));
            foreach (Element e in Elements(Visible()))
            {
                string line = Describe(e);
                if (line != null)
                    text.AppendLine(line);
            }
            return text.ToString().TrimEnd();
        }

        static string Describe(Element e)
        {
            string name = e.StyleId ?? e.ClassId;
            switch (e)
            {
                case Label label:
                    return name != null ? name + ": " + label.Text : string.IsNullOrEmpty(label.Text) ? null : label.Text;
                case InputView input:
                    return "entry " + name + ": " + input.Text;
                case Button button:
                    return "button " + button.Text;
                case ImageButton image:
                    return "image " + (image.Source as FileImageSource)?.File;
                case CheckBox check:
                    return "check " + name + ": " + (check.IsChecked ? "[x]" : "[ ]");
                case Picker picker:
                    return "picker " + name + ": " + picker.SelectedItem + " (" + string.Join(", ", picker.Items.Select((item, i) => i + " " + item)) + ")";
                case ListView list:
                    return "list " + name + ":" + Rows(list);
                case RefreshView refresh:
                    return "refresh " + name;
            }
            return null;
        }

        static string Rows(ListView list)
        {
            StringBuilder rows = new StringBuilder();
            int i = 0;
            foreach (object item in list.ItemsSource ?? new object[0])
            {
                // Rows come from new cells built from the template for each item, not from the
                // list's own cells, and a template that does not make a ViewCell throws here.
                ViewCell cell = (ViewCell)list.ItemTemplate.CreateContent();
                cell.BindingContext = item;
                rows.Append("\n  " + i++ + ": " + string.Join(" | ", Elements(cell.View).OfType<Label>().Select(l => l.Text)));
            }
            return rows.ToString();
        }

        void Print(string text)
        {
            printed.AppendLine(text);
        }
    }
}
