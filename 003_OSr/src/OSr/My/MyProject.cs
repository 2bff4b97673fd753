using System.Windows.Forms;

namespace OSr.My
{
    /// <summary>
    /// What the VB compiler made as My for this program: Computer (the clipboard) and Forms, the
    /// default instance of each form. A form is made on first use and again after it was closed.
    /// </summary>
    internal static class MyProject
    {
        private static readonly Microsoft.VisualBasic.Devices.Computer computer = new Microsoft.VisualBasic.Devices.Computer();
        private static readonly MyForms forms = new MyForms();

        internal static Microsoft.VisualBasic.Devices.Computer Computer
        {
            get { return computer; }
        }

        internal static MyForms Forms
        {
            get { return forms; }
        }

        internal sealed class MyForms
        {
            private OSr.Form1 m_Form1;
            private OSr.Form3 m_Form3;
            private OSr.Form5 m_Form5;
            private OSr.pole m_pole;
            private OSr.sloi m_sloi;
            private OSr.sloi1 m_sloi1;
            private OSr.sogl m_sogl;
            private OSr.sosed m_sosed;

            private static T Create<T>(ref T instance) where T : Form, new()
            {
                if (instance == null || instance.IsDisposed)
                    instance = new T();
                return instance;
            }

            public OSr.Form1 Form1 { get { return Create(ref m_Form1); } set { m_Form1 = value; } }
            public OSr.Form3 Form3 { get { return Create(ref m_Form3); } set { m_Form3 = value; } }
            public OSr.Form5 Form5 { get { return Create(ref m_Form5); } set { m_Form5 = value; } }
            public OSr.pole pole { get { return Create(ref m_pole); } set { m_pole = value; } }
            public OSr.sloi sloi { get { return Create(ref m_sloi); } set { m_sloi = value; } }
            public OSr.sloi1 sloi1 { get { return Create(ref m_sloi1); } set { m_sloi1 = value; } }
            public OSr.sogl sogl { get { return Create(ref m_sogl); } set { m_sogl = value; } }
            public OSr.sosed sosed { get { return Create(ref m_sosed); } set { m_sosed = value; } }
        }
    }
}
