/*
 * Routes a menu or button name to the window it should open, as one long decision chain inside the
 * main MDI form. OpenForms first compares the name's first three characters with the ButtonPrefix
 * constants. Some prefixes are handed straight to a helper class's own OpenForms. The account,
 * store and cash prefixes handle a few exact names here and pass the rest on. Names with none of
 * those prefixes fall to a final chain that either shows a modal report dialog and disposes it, or
 * opens a single-instance MDI child kept in a field of this class; a name matching nothing there
 * produces an information message.
 */
using Class_Library;
using System;
using System.Windows.Forms;
using الماس;
using الماس.انبار;
using الماس.ارزی;
using الماس.انبار.خدمات;
using الماس.نقد_و_بانک;
using الماس.مالی;
using الماس.سیستمی;
using الماس.مدیریت;
using الماس.نقد_و_بانک.خدمات;

namespace الماس
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class sysMain : Form
    {
        /// <summary>
        /// The attribute tells the JIT never to inline OpenForms, so every call runs as a separate
        /// method frame; it has no effect on which form is opened.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        void OpenForms(string NameOfForm)
        {

            // Each prefix test repeats the empty-string check because Substring(0, 3) throws
            // ArgumentOutOfRangeException on a string shorter than three characters, so an empty
            // name skips every prefix branch and reaches the final else. Callers must pass either
            // the empty string or a non-null name of at least three characters, since anything
            // else makes Substring throw. Tests run in order and the first matching prefix wins,
            // so no name is handled by two branches.
            if (NameOfForm != "" && NameOfForm.Substring(0, 3) == ButtonPrefix.SystemForm)
            {
                // System-prefixed names are all delegated: clsOpenSYS receives the full name, not
                // just its suffix, and this method does nothing further with them.
                clsOpenSYS.OpenForms(NameOfForm);
            }

            else if (NameOfForm != "" && NameOfForm.Substring(0, 3) == ButtonPrefix.BarFrom)
            {
                // Names with the ButtonPrefix.BarFrom prefix go to clsOpenBar unchanged; no name
                // with this prefix is matched locally.
                clsOpenBar.OpenForms(NameOfForm);
            }

            else if (NameOfForm != "" && NameOfForm.Substring(0, 3) == ButtonPrefix.AccountMenue)
            {
                // The account branch handles three names itself and hands every other
                // account-prefixed name to clsOpenACC at the end of the chain. Comparison uses
                // string ==, an ordinal, case-sensitive match against the ButtonName constants, so
                // a name differing only in case falls through to the delegate.
                string with_1 = NameOfForm;
                if (with_1 == ButtonName.accSanad)
                {
                    // A new instance is created on every click and frmSanad is overwritten with
                    // it; earlier windows opened this way stay open, but the field then refers
                    // only to the newest one. Unlike the two branches below, this one parents the
                    // window to clsGeneralModule.frmMain rather than to this form.
                    frmSanad = new accSanad();
                    // MdiParent is set before Show so the window opens inside the MDI client area;
                    // the parent must be an MDI container, otherwise WinForms throws when the
                    // property is assigned.
                    frmSanad.MdiParent = clsGeneralModule.frmMain;
                    frmSanad.Show();
                }

                else if (with_1 == ButtonName.accAvalDore)
                {

                    // When clsGeneralModule.IsClosedYear() returns true the method returns before
                    // any form is created, so nothing opens and no message is shown from this
                    // branch.
                    if (clsGeneralModule.IsClosedYear())
                        return;
                    // S_Sanad and the flags below are assigned after construction but before Show,
                    // so anything the form does when first shown already sees them.
                    frmSanad = new accSanad();
                    frmSanad.MdiParent = this;
                    // Y_FirstSanad equal to -1 is treated as no stored value, and S_Sanad gets -5
                    // instead; any other value, including 0, is passed on with edtSanadEf true and
                    // inEdit false. Example: Y_FirstSanad 37 gives S_Sanad 37, edtSanadEf true,
                    // inEdit false; Y_FirstSanad -1 gives S_Sanad -5 and leaves both flags as the
                    // constructor set them.
                    if (clsGeneralModule.sysLogin.Y_FirstSanad != -1)
                    {
                        frmSanad.S_Sanad = clsGeneralModule.sysLogin.Y_FirstSanad;
                        frmSanad.edtSanadEf = true;
                        frmSanad.inEdit = false;
                    }
                    else
                    {
                        frmSanad.S_Sanad = -5;
                    }
                    frmSanad.Show();

                }
                else if (with_1 == ButtonName.accYekSanad)
                {

                    // Same closed-year guard as the branch above; this branch differs only in
                    // passing -4 as S_Sanad and setting no flags, so the same accSanad class is
                    // driven into another mode purely by that number.
                    if (clsGeneralModule.IsClosedYear())
                        return;
                    frmSanad = new accSanad();
                    frmSanad.MdiParent = this;
                    frmSanad.S_Sanad = -4;
                    frmSanad.Show();

                }
                else
                {
                    // Any account-prefixed name other than the three above goes to clsOpenACC, so
                    // such a name never reaches the report chain at the end of this method even if
                    // it is listed there.
                    clsOpenACC.OpenForms(NameOfForm);
                }
            }

            else if (NameOfForm != "" && NameOfForm.Substring(0, 3) == ButtonPrefix.StoreMenue)
            {
                // The store branch maps each listed name to one strFactor.FactorKinds value and
                // opens a new strFactor of that kind; the constructor argument is the only
                // difference between these blocks. Example: ButtonName.strMarjoo yields
                // strFactor(FactorKinds.MarjoForosh), and ButtonName.strFacKharid yields
                // FactorKinds.KharidKala.
                string with_2 = NameOfForm;
                if (with_2 == ButtonName.strFacVorEd)
                {
                    // frmFactor is shared by every kind in this branch: opening a second factor
                    // window of any kind replaces the reference to the first, though both windows
                    // stay open inside clsGeneralModule.frmMain.
                    frmFactor = new strFactor(strFactor.FactorKinds.ForoshKala);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strMarjoo)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.MarjoForosh);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();


                }

                else if (with_2 == ButtonName.strAmani)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.ForoshAmani);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strFactor1)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.PishFactor);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strFacKharid)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.KharidKala);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strKharMarjoo)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.MarjoKharid);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strEXFactor1)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.SefareshKharid);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strRasidAnbar)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.RasidAnbar);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strHavaleDakheli)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.HavaleAnbar);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strRasidEnteghali)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.RasidEnteghali);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strHavaleMasraf)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.HavaleMasraf);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();


                }
                else if (with_2 == ButtonName.strGhabzBargasht)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.GhabzBargasht);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strVoroodTolid)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.VorodTolid);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();


                }

                else if (with_2 == ButtonName.strTadilKasr)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.TadilKasr);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }

                else if (with_2 == ButtonName.strTadilEzafe)
                {
                    frmFactor = new strFactor(strFactor.FactorKinds.TadilEzafe);
                    frmFactor.MdiParent = clsGeneralModule.frmMain;
                    frmFactor.Show();

                }
                else
                {
                    // Store-prefixed names not listed above are passed whole to clsOpenSTR.
                    clsOpenSTR.OpenForms(NameOfForm);
                }
            }

            else if (NameOfForm != "" && NameOfForm.Substring(0, 3) == ButtonPrefix.CashMenue)
            {

                // The cash branch picks both the form class and its frmName value from the exact
                // name; any other cash-prefixed name is delegated to clsOpenCBN.
                string with_3 = NameOfForm;
                if (with_3 == ButtonName.cbnDaryaftVojh)
                {
                    // Daryaft and Pardakht use the same cbnDP class but separate fields, frmD and
                    // frmP, so opening one does not overwrite the reference to the other; both are
                    // parented to this form.
                    frmD = new cbnDP(cbnDP.frmName.Daryaft);
                    frmD.MdiParent = this;
                    frmD.Show();

                }

                else if (with_3 == ButtonName.cbnPardakhtVojh)
                {
                    frmP = new cbnDP(cbnDP.frmName.Pardakht);
                    frmP.MdiParent = this;
                    frmP.Show();

                }

                else if (with_3 == ButtonName.cbnKhadamat)
                {
                    // cbnKhadamat is opened in its Khadamat mode and stored in frmKh; every click
                    // creates a new instance rather than reusing the previous one.
                    frmKh = new cbnKhadamat(cbnKhadamat.frmName.Khadamat);
                    frmKh.MdiParent = this;
                    frmKh.Show();


                }

                else if (with_3 == ButtonName.cbnAshkhas)
                {
                    // cbnEnteghal serves three names with the frmName values Ashkhas, Hesabha and
                    // PCheckM, each stored in its own field; the Ashkhas window uses this form as
                    // parent, the other two clsGeneralModule.frmMain.
                    frmAshkhas = new cbnEnteghal(cbnEnteghal.frmName.Ashkhas);
                    frmAshkhas.MdiParent = this;
                    frmAshkhas.Show();

                }

                else if (with_3 == ButtonName.cbnHesabBank)
                {
                    frmHesabha = new cbnEnteghal(cbnEnteghal.frmName.Hesabha);
                    frmHesabha.MdiParent = clsGeneralModule.frmMain;
                    frmHesabha.Show();

                }
                else if (with_3 == ButtonName.cbnCheckM)
                {
                    frmPCheckM = new cbnEnteghal(cbnEnteghal.frmName.PCheckM);
                    frmPCheckM.MdiParent = clsGeneralModule.frmMain;
                    frmPCheckM.Show();


                }

                else if (with_3 == ButtonName.cbnCheckDaryafti)
                {
                    // Both check kinds share frmCheckDP, so opening the Pardakhti window after the
                    // Daryafti one leaves the field pointing at the Pardakhti instance.
                    frmCheckDP = new cbnCheckDP(cbnCheckDP.frmName.Daryafti);
                    frmCheckDP.MdiParent = clsGeneralModule.frmMain;
                    frmCheckDP.Show();


                }

                else if (with_3 == ButtonName.cbnCheckPardakhti)
                {
                    frmCheckDP = new cbnCheckDP(cbnCheckDP.frmName.Pardakhti);
                    frmCheckDP.MdiParent = clsGeneralModule.frmMain;
                    frmCheckDP.Show();

                }
                else
                {
                    // Unlisted cash-prefixed names fall to clsOpenCBN with the full name.
                    clsOpenCBN.OpenForms(NameOfForm);
                }
            }

            else if (NameOfForm != "" && NameOfForm.Substring(0, 3) == ButtonPrefix.MISMenue)
            {
                // MIS-prefixed and employee-prefixed names are never handled locally; each is
                // passed whole to its helper.
                clsOpenMIS.OpenForms(NameOfForm);
            }

            else if (NameOfForm != "" && NameOfForm.Substring(0, 3) == ButtonPrefix.EmpMenue)
            {
                clsOpenEmp.OpenForms(NameOfForm);
            }

            else
            {
                // Reached for the empty string and for any name whose first three characters match
                // none of the prefixes tested above. A name added to this chain only takes effect
                // if its prefix is not one of those, because prefixed names are routed earlier and
                // never get here.
                string with_4 = NameOfForm;
                if (with_4 == ButtonName.accSearchForm)
                {
                    // Single-instance pattern: a window is created only while frmSearchSharh is
                    // null, and later clicks bring the same window forward instead of opening a
                    // second one. This method never sets the field back to null, so after the
                    // first call only the Activate path runs here unless the field is cleared.
                    if ((frmSearchSharh == null))
                    {
                        frmSearchSharh = new سیستمی.sysSearchInSanads();
                        frmSearchSharh.MdiParent = this;
                        frmSearchSharh.Show();
                    }
                    else
                    {
                        // Activate brings the existing child window to the front of the MDI client
                        // instead of creating another.
                        frmSearchSharh.Activate();
                    }
                }

                else if (with_4 == ButtonName.accPrntSanad)
                {
                    // Modal report pattern: ShowDialog blocks until the user closes the dialog,
                    // and because a form closed after ShowDialog is hidden rather than disposed,
                    // the explicit Dispose releases its window handle and resources. Nothing is
                    // stored in a field, so each click builds a fresh dialog.
                    مالی.rptfrmAccSanads rptAccSanad = new مالی.rptfrmAccSanads();
                    rptAccSanad.ShowDialog();
                    rptAccSanad.Dispose();
                }

                else if (with_4 == ButtonName.accSanadList)
                {
                    مالی.rptfrmAccDaftar rptAccDaftar = new مالی.rptfrmAccDaftar();
                    rptAccDaftar.ShowDialog();
                    rptAccDaftar.Dispose();
                }

                else if (with_4 == ButtonName.accSarfaslList)
                {
                    // The constructor argument ReportName.RptSarfaslHs is the only input passed;
                    // several later branches use the same idea, one dialog class serving several
                    // names through different arguments.
                    مالی.rptfrmAccSarfasl rptAccSarfasl = new مالی.rptfrmAccSarfasl(ReportName.RptSarfaslHs);
                    rptAccSarfasl.ShowDialog();
                    rptAccSarfasl.Dispose();
                }

                else if (with_4 == ButtonName.accMandeList)
                {
                    مالی.rptfrmAccMande rptAccMande = new مالی.rptfrmAccMande();
                    rptAccMande.ShowDialog();
                    rptAccMande.Dispose();

                }

                else if (with_4 == ButtonName.accCheq)
                {
                    مالی.rptfrmAccCheck rptAccCheck = new مالی.rptfrmAccCheck();
                    rptAccCheck.ShowDialog();
                    rptAccCheck.Dispose();
                }

                else if (with_4 == ButtonName.accChequPrs)
                {
                    مالی.rptfrmAccPrsnCheck rptAccPrsnCheck = new مالی.rptfrmAccPrsnCheck();
                    rptAccPrsnCheck.ShowDialog();
                    rptAccPrsnCheck.Dispose();


                }

                else if (with_4 == ButtonName.MisFrmCheque)
                {

                    // misCheck follows the single-instance pattern with its own field rptMisCheck
                    // and, unlike the report dialogs around it, is shown modelessly inside this
                    // form.
                    if ((rptMisCheck == null))
                    {
                        rptMisCheck = new مدیریت.misCheck();
                        rptMisCheck.MdiParent = this;
                        rptMisCheck.Show();
                    }
                    else
                    {
                        rptMisCheck.Activate();
                    }
                }

                else if (with_4 == ButtonName.accReportList)
                {
                    // rptfrmAccDarayi is opened with Type.Darayi; the separate accDarayi branch
                    // further down uses a different class, rptfrmAccHesabHa, with its own
                    // Type.Darayi.
                    مالی.rptfrmAccDarayi rptAccDarayi = new مالی.rptfrmAccDarayi(rptfrmAccDarayi.Type.Darayi);
                    rptAccDarayi.ShowDialog();
                    rptAccDarayi.Dispose();

                }

                else if (with_4 == ButtonName.accNewsPaper)
                {
                    مالی.rptfrmAccNewsPaper rptAccNewsPaper = new مالی.rptfrmAccNewsPaper();
                    rptAccNewsPaper.ShowDialog();
                    rptAccNewsPaper.Dispose();

                }

                else if (with_4 == ButtonName.accTestMandeCl)
                {
                    // rptfrmAccTestMande serves two names: RptTaraz here and RptTaraz6 for
                    // accTestMande6Col in the next branch.
                    مالی.rptfrmAccTestMande rptAccTestMandeCl = new مالی.rptfrmAccTestMande(rptfrmAccTestMande.RptName.RptTaraz);
                    rptAccTestMandeCl.ShowDialog();
                    rptAccTestMandeCl.Dispose();

                }

                else if (with_4 == ButtonName.accTestMande6Col)
                {
                    مالی.rptfrmAccTestMande rptAccTestMande6Col = new مالی.rptfrmAccTestMande(rptfrmAccTestMande.RptName.RptTaraz6);
                    rptAccTestMande6Col.ShowDialog();
                    rptAccTestMande6Col.Dispose();


                }

                else if (with_4 == ButtonName.accPrintSanad)
                {
                    مالی.rptfrmPriodSanad rptAccPrintSanad = new مالی.rptfrmPriodSanad();
                    rptAccPrintSanad.ShowDialog();
                    rptAccPrintSanad.Dispose();

                }

                else if (with_4 == ButtonName.accTarazOdZian)
                {
                    // rptfrmAccTarazSodZian is shared by three names, each passing its own
                    // RptName: RptTaraz here, RptBilan for accBalance and RptSodZian for
                    // accSodoZianDak.
                    مالی.rptfrmAccTarazSodZian rptAccTarazOdZian = new مالی.rptfrmAccTarazSodZian(rptfrmAccTarazSodZian.RptName.RptTaraz);
                    rptAccTarazOdZian.ShowDialog();


                }

                else if (with_4 == ButtonName.accBalance)
                {
                    مالی.rptfrmAccTarazSodZian rptAccBalance = new مالی.rptfrmAccTarazSodZian(rptfrmAccTarazSodZian.RptName.RptBilan);
                    rptAccBalance.ShowDialog();


                }

                else if (with_4 == ButtonName.accTarazAznDo)
                {
                    مالی.rptfrmAccDiffTaraz rptAccTarazAznDo = new مالی.rptfrmAccDiffTaraz();
                    rptAccTarazAznDo.ShowDialog();


                }

                else if (with_4 == ButtonName.accTarazHęshtCol)
                {
                    مالی.rptfrmAcc8Taraz rptAcc8Taraz = new مالی.rptfrmAcc8Taraz();
                    rptAcc8Taraz.ShowDialog();


                }

                else if (with_4 == ButtonName.accSodoZianDak)
                {
                    مالی.rptfrmAccTarazSodZian rptAccSoodZian = new مالی.rptfrmAccTarazSodZian(rptfrmAccTarazSodZian.RptName.RptSodZian);
                    rptAccSoodZian.ShowDialog();


                }

                else if (with_4 == ButtonName.accremanePeriodMoasebeByMonth)
                {
                    مالی.rptfrmAccMonth rptAccMonth = new مالی.rptfrmAccMonth();
                    rptAccMonth.ShowDialog();

                }
                //store
                else if (with_4 == ButtonName.strPrintMandeAnbar)
                {
                    // Store reports use the same modal create, ShowDialog and Dispose sequence;
                    // none of them is kept in a field.
                    انبار.rptfrmStrMojodi rptStrMojodi = new انبار.rptfrmStrMojodi();
                    rptStrMojodi.ShowDialog();
                    rptStrMojodi.Dispose();


                }

                else if (with_4 == ButtonName.strPrintFasliAnbarList)
                {
                    انبار.rptfrmStrFasli rptStrFasli = new انبار.rptfrmStrFasli();
                    rptStrFasli.ShowDialog();
                    rptStrFasli.Dispose();

                }

                else if (with_4 == ButtonName.strMontaghel)
                {
                    انبار.rptfrmStrMantagh rptAccMantagh = new انبار.rptfrmStrMantagh();
                    rptAccMantagh.ShowDialog();
                    rptAccMantagh.Dispose();


                }

                else if (with_4 == ButtonName.strAmarSanad)
                {
                    انبار.rptfrmStrAmarSanads rptStrAmarSanad = new انبار.rptfrmStrAmarSanads();
                    rptStrAmarSanad.ShowDialog();
                    rptStrAmarSanad.Dispose();

                }

                else if (with_4 == ButtonName.strKardeX)
                {
                    انبار.rptfrmStrKardeX rptStrKardeX = new انبار.rptfrmStrKardeX();
                    rptStrKardeX.ShowDialog();
                    rptStrKardeX.Dispose();

                }

                else if (with_4 == ButtonName.strListVaredeSadereArz)
                {
                    // The Arz-suffixed name strListVaredeSadereArz selects RptListSadere, while
                    // strListVaredeSadere in the next branch selects RptListVarede; the mapping
                    // follows this code, not the similarity of the names.
                    انبار.rptfrmStrListVaredeSadere rptStrListVaredeSadere = new انبار.rptfrmStrListVaredeSadere(rptfrmStrListVaredeSadere.RptName.RptListSadere);
                    rptStrListVaredeSadere.ShowDialog();
                    rptStrListVaredeSadere.Dispose();

                }

                else if (with_4 == ButtonName.strListVaredeSadere)
                {
                    انبار.rptfrmStrListVaredeSadere rptStrListVarede = new انبار.rptfrmStrListVaredeSadere(rptfrmStrListVaredeSadere.RptName.RptListVarede);
                    rptStrListVarede.ShowDialog();
                    rptStrListVarede.Dispose();

                }

                else if (with_4 == ButtonName.strArzSadere)
                {
                    // rptfrmArzVaredeSadere is used twice, with frmName.Sadere here and
                    // frmName.Varede for strArzVarede.
                    ارزی.rptfrmArzVaredeSadere rptArzSadere = new ارزی.rptfrmArzVaredeSadere(rptfrmArzVaredeSadere.frmName.Sadere);
                    rptArzSadere.ShowDialog();
                    rptArzSadere.Dispose();


                }

                else if (with_4 == ButtonName.strArzVarede)
                {
                    ارزی.rptfrmArzVaredeSadere rptArzVarede = new ارزی.rptfrmArzVaredeSadere(rptfrmArzVaredeSadere.frmName.Varede);
                    rptArzVarede.ShowDialog();
                    rptArzVarede.Dispose();

                }

                else if (with_4 == ButtonName.strTafKala)
                {
                    // strTafKala and the later strArzTKala branch build the same dialog with the
                    // same frmArzTKala argument, so both names open identical reports;
                    // strAmarTKala passes frmStrTKala instead.
                    انبار.rptfrmStrAmarKalaPrsn rptStrHsbPrsnKala = new انبار.rptfrmStrAmarKalaPrsn(انبار.rptfrmStrAmarKalaPrsn.frmname.frmArzTKala);
                    rptStrHsbPrsnKala.ShowDialog();
                    rptStrHsbPrsnKala.Dispose();


                }

                else if (with_4 == ButtonName.strArzHsbTaf)
                {
                    // This branch and the accHsbTafPr branch below both open rptfrmArzHsbTafPrsn
                    // with no argument, so the two names behave the same.
                    ارزی.rptfrmArzHsbTafPrsn rptArzHsbTafPrsn = new ارزی.rptfrmArzHsbTafPrsn();
                    rptArzHsbTafPrsn.ShowDialog();
                    rptArzHsbTafPrsn.Dispose();

                }

                else if (with_4 == ButtonName.strFPeriod)
                {
                    انبار.rptfrmStrPeriod rptKhosStrPeriod = new انبار.rptfrmStrPeriod();
                    rptKhosStrPeriod.ShowDialog();
                    rptKhosStrPeriod.Dispose();


                }

                else if (with_4 == ButtonName.strAmarAnbar)
                {
                    انبار.rptfrmStrAnbar rptStrAmarAnbar = new انبار.rptfrmStrAnbar();
                    rptStrAmarAnbar.ShowDialog();
                    rptStrAmarAnbar.Dispose();

                }

                else if (with_4 == ButtonName.strAmarKala)
                {
                    انبار.rptfrmStrKala rptStrAmarKala = new انبار.rptfrmStrKala();
                    rptStrAmarKala.ShowDialog();
                    rptStrAmarKala.Dispose();

                }

                else if (with_4 == ButtonName.strSalesStat)
                {
                    انبار.rptfrmStrAmarForoosh rptStrSalesStat = new انبار.rptfrmStrAmarForoosh();
                    rptStrSalesStat.ShowDialog();
                    rptStrSalesStat.Dispose();


                }

                else if (with_4 == ButtonName.strBuyStat)
                {
                    انبار.rptfrmStrAmarKharid rptStrBuyStat = new انبار.rptfrmStrAmarKharid();
                    rptStrBuyStat.ShowDialog();
                    rptStrBuyStat.Dispose();

                }

                else if (with_4 == ButtonName.strGroupStat)
                {
                    انبار.rptfrmStrAmarGrpKala rptStrAmarGrpKala = new انبار.rptfrmStrAmarGrpKala();
                    rptStrAmarGrpKala.ShowDialog();
                    rptStrAmarGrpKala.Dispose();

                }

                else if (with_4 == ButtonName.strAmarTKala)
                {
                    انبار.rptfrmStrAmarKalaPrsn rptAmarTKala = new انبار.rptfrmStrAmarKalaPrsn(انبار.rptfrmStrAmarKalaPrsn.frmname.frmStrTKala);
                    rptAmarTKala.ShowDialog();
                    rptAmarTKala.Dispose();

                }

                else if (with_4 == ButtonName.strArzTKala)
                {
                    انبار.rptfrmStrAmarKalaPrsn rptArzTKala = new انبار.rptfrmStrAmarKalaPrsn(انبار.rptfrmStrAmarKalaPrsn.frmname.frmArzTKala);
                    rptArzTKala.ShowDialog();
                    rptArzTKala.Dispose();

                }

                else if (with_4 == ButtonName.accTaraz)
                {
                    مالی.rptfrmAccTaraz rptAccTaraz = new مالی.rptfrmAccTaraz();
                    rptAccTaraz.ShowDialog();
                    rptAccTaraz.Dispose();

                }

                else if (with_4 == ButtonName.accTarazKhaGha)
                {
                    // rptfrmAccTarazPrsn selects its mode through frmName: frmTarazKhas for
                    // accTarazKhaGha and frmTarazVijhe for accTarazViGha.
                    مالی.rptfrmAccTarazPrsn rptAccTarazMogheyat = new مالی.rptfrmAccTarazPrsn(مالی.rptfrmAccTarazPrsn.frmName.frmTarazKhas);
                    rptAccTarazMogheyat.ShowDialog();
                    rptAccTarazMogheyat.Dispose();

                }

                else if (with_4 == ButtonName.accTarazViGha)
                {
                    مالی.rptfrmAccTarazPrsn rptAccTarazVigheGhabli = new مالی.rptfrmAccTarazPrsn(مالی.rptfrmAccTarazPrsn.frmName.frmTarazVijhe);
                    rptAccTarazVigheGhabli.ShowDialog();
                    rptAccTarazVigheGhabli.Dispose();

                }

                else if (with_4 == ButtonName.accTarazArz)
                {
                    ارزی.rptfrmArzTarazPrsn rptArzAccTaraz = new ارزی.rptfrmArzTarazPrsn();
                    rptArzAccTaraz.ShowDialog();
                    rptArzAccTaraz.Dispose();

                }

                else if (with_4 == ButtonName.accHsbHa)
                {
                    ارزی.rptfrmArzHesabHa rptArzAccHesabha = new ارزی.rptfrmArzHesabHa();
                    rptArzAccHesabha.ShowDialog();
                    rptArzAccHesabha.Dispose();

                }

                else if (with_4 == ButtonName.accHsbPrs)
                {
                    // rptfrmAccHsbPrsn likewise serves accHsbPrs with frmHsbPrsn and accVHsbPr
                    // with frmVHsbPrsn.
                    مالی.rptfrmAccHsbPrsn rptAccHsbPrsn = new مالی.rptfrmAccHsbPrsn(مالی.rptfrmAccHsbPrsn.frmName.frmHsbPrsn);
                    rptAccHsbPrsn.ShowDialog();
                    rptAccHsbPrsn.Dispose();

                }

                else if (with_4 == ButtonName.accVHsbPr)
                {
                    مالی.rptfrmAccHsbPrsn rptAccVHsbPrsn = new مالی.rptfrmAccHsbPrsn(مالی.rptfrmAccHsbPrsn.frmName.frmVHsbPrsn);
                    rptAccVHsbPrsn.ShowDialog();
                    rptAccVHsbPrsn.Dispose();

                }

                else if (with_4 == ButtonName.accHsbTafPr)
                {
                    ارزی.rptfrmArzHsbTafPrsn rptArzHsbTafPrsn = new ارزی.rptfrmArzHsbTafPrsn();
                    rptArzHsbTafPrsn.ShowDialog();
                    rptArzHsbTafPrsn.Dispose();

                }

                else if (with_4 == ButtonName.accArzHsbPrs)
                {
                    ارزی.rptfrmArzHsbPrsn rptArzHsbPrsn = new ارزی.rptfrmArzHsbPrsn();
                    rptArzHsbPrsn.ShowDialog();
                    rptArzHsbPrsn.Dispose();

                }

                else if (with_4 == ButtonName.accHomanMon)
                {
                    مالی.rptfrmAccRizMon rptAccRizMon = new مالی.rptfrmAccRizMon();
                    rptAccRizMon.ShowDialog();
                    rptAccRizMon.Dispose();


                }

                else if (with_4 == ButtonName.accHomanTaf)
                {
                    مالی.rptfrmAccRizTaf rptAccRizTaf = new مالی.rptfrmAccRizTaf();
                    rptAccRizTaf.ShowDialog();
                    rptAccRizTaf.Dispose();

                }

                else if (with_4 == ButtonName.accKharohMon)
                {
                    // Besides the RptSarfaslHs call above, this is the only branch that passes a
                    // ReportName value to its dialog.
                    مالی.rptfrmAccKolMonTaf rptAccKolMonTaf = new مالی.rptfrmAccKolMonTaf(ReportName.RptKharRoozMon);
                    rptAccKolMonTaf.ShowDialog();
                    rptAccKolMonTaf.Dispose();
                }

                else if (with_4 == ButtonName.strReportForstInFY)
                {
                    انبار.rptfrmStrMojFirst rptStrMojodiAval = new انبار.rptfrmStrMojFirst();
                    rptStrMojodiAval.ShowDialog();
                    rptStrMojodiAval.Dispose();


                }

                else if (with_4 == ButtonName.strReportFMonth)
                {
                    // rptfrmStrFMonth is shared: RptFmonth here, RptKhSMonth for
                    // strRptKhsRecivedMon further down.
                    انبار.rptfrmStrFMonth rptStrFirstMonth = new انبار.rptfrmStrFMonth(انبار.rptfrmStrFMonth.RptName.RptFmonth);
                    rptStrFirstMonth.ShowDialog();
                    rptStrFirstMonth.Dispose();

                }

                else if (with_4 == ButtonName.accAmarChecksPrsn)
                {
                    مالی.rptfrmAccAmarChecksPrsn rptAccAmarChecksPrsn = new مالی.rptfrmAccAmarChecksPrsn();
                    rptAccAmarChecksPrsn.ShowDialog();
                    rptAccAmarChecksPrsn.Dispose();

                }

                else if (with_4 == ButtonName.accRptHsb)
                {
                    مالی.rptfrmAccViewHsb rptAccViewHsb = new مالی.rptfrmAccViewHsb();
                    rptAccViewHsb.ShowDialog();
                    rptAccViewHsb.Dispose();

                }

                else if (with_4 == ButtonName.strUnderMandeSefaresh)
                {
                    انبار.rptfrmStrUnderSefaresh rptStrUnderMandeSefaresh = new انبار.rptfrmStrUnderSefaresh();
                    rptStrUnderMandeSefaresh.ShowDialog();
                    rptStrUnderMandeSefaresh.Dispose();

                }

                else if (with_4 == ButtonName.strRakedKala)
                {
                    انبار.rptfrmStrRakedKala rptStrRakedKala = new انبار.rptfrmStrRakedKala();
                    rptStrRakedKala.ShowDialog();
                    rptStrRakedKala.Dispose();

                }

                else if (with_4 == ButtonName.strPrintSoodoZian)
                {
                    انبار.rptfrmStrSoodoZian rptStrSoodoZian = new انبار.rptfrmStrSoodoZian();
                    rptStrSoodoZian.ShowDialog();
                    rptStrSoodoZian.Dispose();

                }

                else if (with_4 == ButtonName.strSFactor)
                {
                    انبار.rptfrmStrSoodFactor rptStrSoodFactor = new انبار.rptfrmStrSoodFactor();
                    rptStrSoodFactor.ShowDialog();
                    rptStrSoodFactor.Dispose();

                }

                else if (with_4 == ButtonName.strListKala)
                {
                    انبار.rptfrmStrKhasKala rptStrKhasKala = new انبار.rptfrmStrKhasKala();
                    rptStrKhasKala.ShowDialog();
                    rptStrKhasKala.Dispose();


                }

                else if (with_4 == ButtonName.strVisSaf)
                {
                    انبار.rptfrmStrCompVS rptStrCompVS = new انبار.rptfrmStrCompVS();
                    rptStrCompVS.ShowDialog();
                    rptStrCompVS.Dispose();

                }

                else if (with_4 == ButtonName.strAmarTolid)
                {
                    // One class, two modes: frmName.AmarTolid for strAmarTolid and
                    // frmName.AmarMasraf for strAmarMasraf.
                    انبار.rptfrmStrAmarTolidMasraf rptStrAmarTolid = new انبار.rptfrmStrAmarTolidMasraf(انبار.rptfrmStrAmarTolidMasraf.frmName.AmarTolid);
                    rptStrAmarTolid.ShowDialog();
                    rptStrAmarTolid.Dispose();


                }

                else if (with_4 == ButtonName.strAmarMasraf)
                {
                    انبار.rptfrmStrAmarTolidMasraf rptStrAmarMasraf = new انبار.rptfrmStrAmarTolidMasraf(انبار.rptfrmStrAmarTolidMasraf.frmName.AmarMasraf);
                    rptStrAmarMasraf.ShowDialog();
                    rptStrAmarMasraf.Dispose();


                }

                else if (with_4 == ButtonName.misCodeing)
                {
                    // accDefineCodes is opened as a single-instance MDI child in its MISCodeing
                    // mode, tracked by rptMISCodes.
                    if ((rptMISCodes == null))
                    {
                        rptMISCodes = new مالی.accDefineCodes(مالی.accDefineCodes.frmName.MISCodeing);
                        rptMISCodes.MdiParent = this;
                        rptMISCodes.Show();
                    }
                    else
                    {
                        rptMISCodes.Activate();
                    }
                }

                else if (with_4 == ButtonName.cbnCheckReceived)
                {
                    // rptfrmCbnCheckDP is a different class from the cbnCheckDP MDI windows in the
                    // cash branch; here it is shown modally, with Daryafti or Pardakhti chosen by
                    // the name.
                    نقد_و_بانک.rptfrmCbnCheckDP rptCbnCheckD = new نقد_و_بانک.rptfrmCbnCheckDP(نقد_و_بانک.rptfrmCbnCheckDP.frmName.Daryafti);
                    rptCbnCheckD.ShowDialog();
                    rptCbnCheckD.Dispose();

                }

                else if (with_4 == ButtonName.cbnCheckPaied)
                {
                    نقد_و_بانک.rptfrmCbnCheckDP rptCbnCheckP = new نقد_و_بانک.rptfrmCbnCheckDP(نقد_و_بانک.rptfrmCbnCheckDP.frmName.Pardakhti);
                    rptCbnCheckP.ShowDialog();
                    rptCbnCheckP.Dispose();

                }

                else if (with_4 == ButtonName.accHsbh)
                {
                    // rptfrmAccHesabHa takes Type.None for accHsbh and Type.Darayi for accDarayi.
                    مالی.rptfrmAccHesabHa rptAccHsbh = new مالی.rptfrmAccHesabHa(مالی.rptfrmAccHesabHa.Type.None);
                    rptAccHsbh.ShowDialog();
                    rptAccHsbh.Dispose();

                }

                else if (with_4 == ButtonName.accDarayi)
                {
                    مالی.rptfrmAccHesabHa rptAccDarayiH = new مالی.rptfrmAccHesabHa(مالی.rptfrmAccHesabHa.Type.Darayi);
                    rptAccDarayiH.ShowDialog();
                    rptAccDarayiH.Dispose();

                }

                else if (with_4 == ButtonName.misPrsnPriod)
                {

                    if ((rptMISPeriodPerson == null))
                    {
                        // misPrsnKalaPriod backs three names with three frmName values and three
                        // separate fields, rptMISPeriodPerson, rptMISPeriodACC and
                        // rptMISPeriodKala, so each mode has its own single instance. The second
                        // constructor argument is an empty string in all three calls.
                        rptMISPeriodPerson = new misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISPrsnPriod, "");
                        rptMISPeriodPerson.MdiParent = this;
                        rptMISPeriodPerson.Show();
                    }
                    else
                    {
                        rptMISPeriodPerson.Activate();
                    }
                }

                else if (with_4 == ButtonName.misGrpPrsn)
                {

                    if ((rptMISPeriodGrp == null))
                    {
                        // misGrpHsbPrsn and, in the next branch, misTarazPrsn follow the same
                        // single-instance pattern, each tracked by its own field.
                        rptMISPeriodGrp = new misGrpHsbPrsn();
                        rptMISPeriodGrp.MdiParent = this;
                        rptMISPeriodGrp.Show();
                    }
                    else
                    {
                        rptMISPeriodGrp.Activate();
                    }
                }

                else if (with_4 == ButtonName.misTarazPrsn)
                {

                    if ((rptMISTarazPrsn == null))
                    {
                        rptMISTarazPrsn = new misTarazPrsn();
                        rptMISTarazPrsn.MdiParent = this;
                        rptMISTarazPrsn.Show();
                    }
                    else
                    {
                        rptMISTarazPrsn.Activate();
                    }
                }

                else if (with_4 == ButtonName.misAccProdOrPeriod)
                {

                    // Shares the misPrsnKalaPriod class with misPrsnPriod but is tracked by
                    // rptMISPeriodACC, so both windows can be open at the same time.
                    if ((rptMISPeriodACC == null))
                    {
                        rptMISPeriodACC = new misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISHsbPeriod, "");
                        rptMISPeriodACC.MdiParent = this;
                        rptMISPeriodACC.Show();
                    }
                    else
                    {
                        rptMISPeriodACC.Activate();
                    }
                }

                else if (with_4 == ButtonName.misStrProdOrPeriod)
                {

                    if ((rptMISPeriodKala == null))
                    {
                        rptMISPeriodKala = new misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISKalaPriod, "");
                        rptMISPeriodKala.MdiParent = this;
                        rptMISPeriodKala.Show();
                    }
                    else
                    {
                        rptMISPeriodKala.Activate();
                    }
                }

                else if (with_4 == ButtonName.cbnSerialCheck)
                {
                    نقد_و_بانک.rptfrmSerialCheck rptCbnSerialCheck = new نقد_و_بانک.rptfrmSerialCheck();
                    rptCbnSerialCheck.ShowDialog();
                    rptCbnSerialCheck.Dispose();

                }

                else if (with_4 == ButtonName.misDay)
                {

                    // misDay is another single-instance MDI child; once created, later clicks only
                    // call Activate on rptMISDay.
                    if ((rptMISDay == null))
                    {
                        rptMISDay = new مدیریت.misDay();
                        rptMISDay.MdiParent = this;
                        rptMISDay.Show();
                    }
                    else
                    {
                        rptMISDay.Activate();
                    }
                }

                else if (with_4 == ButtonName.strBuyPorsant)
                {
                    انبار.rptfrmStrPorsant rptStrBuyPorsant = new انبار.rptfrmStrPorsant();
                    rptStrBuyPorsant.ShowDialog();
                    rptStrBuyPorsant.Dispose();
                }

                else if (with_4 == ButtonName.strBuyRecpPaied)
                {
                    انبار.rptfrmStrVaredeSadere rptStrBuyRecpPaied = new انبار.rptfrmStrVaredeSadere();
                    rptStrBuyRecpPaied.ShowDialog();
                    rptStrBuyRecpPaied.Dispose();
                }

                else if (with_4 == ButtonName.strRptForoosh)
                {
                    انبار.rptfrmStrForosh rptStrRptForoosh = new انبار.rptfrmStrForosh();
                    rptStrRptForoosh.ShowDialog();
                    rptStrRptForoosh.Dispose();
                }

                else if (with_4 == ButtonName.accRptKolMon)
                {
                    مالی.rptfrmAccNewsKol rptAccRptKolMon = new مالی.rptfrmAccNewsKol();
                    rptAccRptKolMon.ShowDialog();
                    rptAccRptKolMon.Dispose();
                }

                else if (with_4 == ButtonName.accRptSdtMnd)
                {
                    // dlgAccSQR is opened under accRptSdtMnd with the same modal show-and-dispose
                    // pattern as the report forms.
                    مالی.dlgAccSQR rptAccRptSdtMnd = new مالی.dlgAccSQR();
                    rptAccRptSdtMnd.ShowDialog();
                    rptAccRptSdtMnd.Dispose();
                }

                else if (with_4 == ButtonName.accRptTarazSnd)
                {
                    مالی.rptfrmAccTarazSanad rptAccRptTarazSnd = new مالی.rptfrmAccTarazSanad();
                    rptAccRptTarazSnd.ShowDialog();
                    rptAccRptTarazSnd.Dispose();
                }

                else if (with_4 == ButtonName.accRptMangeChecks)
                {

                    // misManageCheck uses the single-instance pattern through rptAccMangeCheck,
                    // whereas the neighbouring accCheckHsb opens a new modal dialog each time.
                    if ((rptAccMangeCheck == null))
                    {
                        rptAccMangeCheck = new مدیریت.misManageCheck();
                        rptAccMangeCheck.MdiParent = this;
                        rptAccMangeCheck.Show();
                    }
                    else
                    {
                        rptAccMangeCheck.Activate();
                    }
                }

                else if (with_4 == ButtonName.accCheckHsb)
                {
                    مدیریت.rptfrmAccCheckHsb rptAccCheckHsb = new مدیریت.rptfrmAccCheckHsb();
                    rptAccCheckHsb.ShowDialog();
                    rptAccCheckHsb.Dispose();
                }

                else if (with_4 == ButtonName.cbnNegdForosh)
                {
                    نقد_و_بانک.rptfrmCbnForoshNghd rptCbnNegdForosh = new نقد_و_بانک.rptfrmCbnForoshNghd();
                    rptCbnNegdForosh.ShowDialog();
                    rptCbnNegdForosh.Dispose();
                }

                else if (with_4 == ButtonName.cbnNegdCheck)
                {
                    نقد_و_بانک.rptfrmCbnNghdCheck rptCbnNegdCheck = new نقد_و_بانک.rptfrmCbnNghdCheck();
                    rptCbnNegdCheck.ShowDialog();
                    rptCbnNegdCheck.Dispose();
                }

                else if (with_4 == ButtonName.strAsnadAnbar)
                {
                    انبار.rptfrmStrAsnadAnbar rptStrAsnadAnbar = new انبار.rptfrmStrAsnadAnbar();
                    rptStrAsnadAnbar.ShowDialog();
                    rptStrAsnadAnbar.Dispose();
                }

                else if (with_4 == ButtonName.strKardeXprsn)
                {
                    انبار.rptfrmStrKardeXprsn rptStrKardeXprsn = new انبار.rptfrmStrKardeXprsn();
                    rptStrKardeXprsn.ShowDialog();
                    rptStrKardeXprsn.Dispose();
                }

                else if (with_4 == ButtonName.strHagholamalKar)
                {
                    انبار.rptfrmStrHagholamalKar rptStrHagholamalKar = new انبار.rptfrmStrHagholamalKar();
                    rptStrHagholamalKar.ShowDialog();
                    rptStrHagholamalKar.Dispose();
                }

                else if (with_4 == ButtonName.strRptKhsRecivedMon)
                {
                    انبار.rptfrmStrFMonth rptStrRptKhsRecivedMon = new انبار.rptfrmStrFMonth(انبار.rptfrmStrFMonth.RptName.RptKhSMonth);
                    rptStrRptKhsRecivedMon.ShowDialog();
                    rptStrRptKhsRecivedMon.Dispose();
                }

                else if (with_4 == ButtonName.cbnVam)
                {
                    // rptfrmCbnVam is constructed with frmName.Daryafti; no other branch opens
                    // this class.
                    نقد_و_بانک.rptfrmCbnVam rptCbnVam = new نقد_و_بانک.rptfrmCbnVam(rptfrmCbnVam.frmName.Daryafti);
                    rptCbnVam.ShowDialog();
                    rptCbnVam.Dispose();
                }

                else
                {
                    // Fallback for any name that matched none of the branches above: no form
                    // opens, and the user sees an information message whose text comes from
                    // MsgStr(5980).
                    Class_Library.MessageBox.ShowMessage(MsgStr(5980), Class_Library.MessageBox.MessageDlgType.Information);
                }
            }
        }
    }
}
