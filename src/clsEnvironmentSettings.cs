/*
 * Saves three values from a control and its nested members to a text file and restores them, using
 * numbered Visual Basic file I/O. LoadSettings and SaveSettings open the file, store its number in
 * FileNo, hand off to LoadControls or SaveControls, then close it. Those two methods read FileNo
 * directly, so they only work while a file opened by this class is open. Both walk the same
 * members in the same order, so each line in the file maps to one property.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace الماس
{
    public class clsEnvironmentSettings
    {
        /// <summary>
        /// Number of the file currently open, or -1 when none is open or the last open failed.
        /// </summary>
        private int FileNo;

        public clsEnvironmentSettings() : base()
        {
            this.FileNo = -1;
        }

        public bool LoadSettings(Control Cntl, string File)
        {

            // Input mode makes the open fail when the file is missing, so FOpen returns -1 and
            // nothing on the control changes.
            this.FileNo = this.FOpen(File, OpenMode.Input);

            if (this.FileNo == -1)
                return false;

            this.LoadControls(Cntl);

            this.FClose(this.FileNo);

            return true;

        }

        public bool SaveSettings(Control Cntl, string File)
        {

            // Output mode creates or overwrites the file.
            this.FileNo = this.FOpen(File, OpenMode.Output);

            if (this.FileNo == -1)
                return false;

            this.SaveControls(Cntl);

            this.FClose(this.FileNo);

            return true;

        }

        private int FOpen(string File, OpenMode Mode = OpenMode.Input)
        {
            // FreeFile reserves the next unused file number; the open below uses it.
            int File1 = FileSystem.FreeFile();

            try
            {
                FileSystem.FileOpen(File1, File, Mode, OpenAccess.Default, OpenShare.Default, -1);
            }
            catch (Exception e)
            {
                ProjectData.SetProjectError(e);
                try
                {
                    // Releases the number after a failed open; any error from this close is
                    // swallowed.
                    FileSystem.FileClose(new int[] {File1});
                }
                catch (Exception e2)
                {
                    ProjectData.SetProjectError(e2);
                    ProjectData.ClearProjectError();
                }
                // -1 is the failure signal that LoadSettings and SaveSettings check.
                File1 = -1;
                ProjectData.ClearProjectError();
            }

            return File1;
        }

        /// <summary>
        /// Returns 0 on a successful close and -1 if closing throws, such as for an unopened
        /// number; the error is not rethrown.
        /// </summary>
        public int FClose(int FILE)
        {
            try
            {
                FileSystem.FileClose(new int[] {FILE});
            }
            catch (Exception e)
            {
                ProjectData.SetProjectError(e);
                ProjectData.ClearProjectError();
                return -1;
            }

            return 0;

        }

        public void LoadControls(object c)
        {
            try
            {
                // Reads three lines in the order SaveControls wrote them. The first line goes into
                // property 706 of c. The second is compared with property 852 of member 870, and
                // that true or false result is stored in property 852 of member 830. Member 892's
                // property 852 is then set to the opposite of that value. The third line goes into
                // 892's property 912.
                NewLateBinding.LateSet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(706), new object[] {this.LInput(this.FileNo, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(740))}, null, null);
                NewLateBinding.LateSetComplex(NewLateBinding.LateGet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(830), new object[] {}, null, null, null), null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(852), new object[] {Operators.CompareObjectEqual(NewLateBinding.LateGet(NewLateBinding.LateGet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(870), new object[] {}, null, null, null), null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(852), new object[] {}, null, null, null), (object)this.LInput(this.FileNo, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(740)), false)}, null, null, false, true);
                NewLateBinding.LateSetComplex(NewLateBinding.LateGet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(892), new object[] {}, null, null, null), null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(852), new object[] {Operators.NotObject(NewLateBinding.LateGet(NewLateBinding.LateGet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(830), new object[] {}, null, null, null), null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(852), new object[] {}, null, null, null))}, null, null, false, true);
                NewLateBinding.LateSetComplex(NewLateBinding.LateGet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(892), new object[] {}, null, null, null), null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(912), new object[] {this.LInput(this.FileNo, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(740))}, null, null, false, true);
            }
            catch (Exception e)
            {
                ProjectData.SetProjectError(e);
                // Closes the file here because the throw below skips the FClose in LoadSettings.
                this.FClose(this.FileNo);
                throw new Exception(e.Message);
            }


        }

        public void SaveControls(object c)
        {

            // Writes one value per call, each joined with string 926: 706 of c, then 852 of member
            // 830, then 912 of member 892.
            FileSystem.Print(this.FileNo, new object[] {Operators.ConcatenateObject(NewLateBinding.LateGet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(706), new object[] {}, null, null, null), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(926))});
            FileSystem.Print(this.FileNo, new object[] {Operators.ConcatenateObject(NewLateBinding.LateGet(NewLateBinding.LateGet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(830), new object[] {}, null, null, null), null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(852), new object[] {}, null, null, null), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(926))});
            FileSystem.Print(this.FileNo, new object[] {Operators.ConcatenateObject(NewLateBinding.LateGet(NewLateBinding.LateGet(c, null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(892), new object[] {}, null, null, null), null, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(912), new object[] {}, null, null, null), PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(926))});


        }
        private string LInput(int FILE, string STR = "Error - Cannot read another line from file ")
        {
            try
            {
                // Reads one whole line. Reading past the end of the file, for example from a file
                // with fewer than three lines, throws and lands in the catch.
                return FileSystem.LineInput(FILE);
            }
            catch (Exception e)
            {
                ProjectData.SetProjectError(e);
                // Replaces the original error with one carrying only STR.
                throw new Exception(STR);
            }
        }
    }

}
