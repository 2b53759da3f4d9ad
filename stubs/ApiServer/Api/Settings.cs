// Web API stand-in (see ../Program.cs): per-user option and merge settings, kept as given (Pb.PerUser).
using System.Linq;

namespace ApiServer.Api
{
    using DorvaZa.Options;

    public static partial class Options
    {
        /// <summary>A Get answer: the stored settings (new ones until saved) and the defaults.</summary>
        static T Get<T, TSet>(string uid, bool defaultOnly) where TSet : new() =>
            Cal.Convert<T>(new { UserID = uid, IsDefaultOnly = defaultOnly, Settings = defaultOnly ? default : Pb.Setting<TSet>(uid), DefaultSettings = new TSet() });

        public static object ContactExportGet(ContactExportGetRequest r, Sess s) => Get<ContactExportGetResult, ContactExportSettings>(r.UserID ?? s.Uid, r.GetDefaultOnly);
        public static object ContactExportSave(ContactExportSaveRequest r, Sess s) { Pb.Save(r.UserID ?? s.Uid, r.Settings); return new ContactExportSaveResult(); }
        /// <summary>Unsaved settings keep sent e-mails 30 days (the form takes 1 to 9999).</summary>
        public static object SingleEmailGet(SingleEmailGetRequest r, Sess s)
        {
            var a = Get<SingleEmailGetResult, SingleEmailSettings>(r.UserID ?? s.Uid, r.GetDefaultOnly);
            foreach (var x in new[] { a.Settings, a.DefaultSettings }) if (x != null && x.ExpireSentEmailDays < 1) x.ExpireSentEmailDays = 30;
            return a;
        }
        public static object SingleEmailSave(SingleEmailSaveRequest r, Sess s) { Pb.Save(r.UserID ?? s.Uid, r.Settings); return new SingleEmailSaveResult(); }
        /// <summary>Account-wide, so kept under the account's ID.</summary>
        /// <summary>The service's limits of the auto-inactive days (3 to 999) go with every answer, the days kept within them.</summary>
        public static object EmailMarketingGet(EmailMarketingGetRequest r, Sess s)
        {
            var a = Get<EmailMarketingGetResult, EmailMarketingSettings>(s.Aid, r.GetDefaultOnly);
            foreach (var x in new[] { a.Settings, a.DefaultSettings }.Where(x => x != null))
            {
                x.AutoInactiveCampaignInDaysMinimum = 3; x.AutoInactiveCampaignInDaysMaximum = 999;
                x.AutoInactiveCampaignInDays = System.Math.Max(3, System.Math.Min(999, x.AutoInactiveCampaignInDays));
            }
            return a;
        }
        public static object EmailMarketingSave(EmailMarketingSaveRequest r, Sess s) { Pb.Save(s.Aid, r.Settings); return new EmailMarketingSaveResult(); }
        public static object DesktopMailTo(DesktopMailToRequest r, Sess s) => new DesktopMailToResult { Items = Db.Copy(Db.Acc.MailTo) };
    }
}

namespace ApiServer.Api
{
    using DorvaZa.AccMenu;

    /// <summary>Each user's quick and multiple letter, envelope, label, form and report options.</summary>
    public static class AccMenu
    {
        static T Get<T, TSet>(string uid, bool quick) where TSet : new()
        {
            var set = Pb.PerUser.ContainsKey($"{uid}|{typeof(TSet).Name}{quick}") ? Pb.Setting<TSet>(uid, typeof(TSet).Name + quick) : Cal.Convert<TSet>(new { IsQuick = quick });
            // A new user's texts (printer, e-mail subject, formats) are empty, not missing.
            foreach (var p in typeof(TSet).GetProperties().Where(p => p.PropertyType == typeof(string) && p.CanWrite && p.GetValue(set) == null)) p.SetValue(set, "");
            return Cal.Convert<T>(new { UserID = uid, Settings = set });
        }
        static T Save<T, TSet>(string uid, TSet settings, bool quick) { Pb.Save(uid, settings, typeof(TSet).Name + quick); return Cal.Convert<T>(new { UserID = uid, IsSaved = true }); }

        public static object LetterGetSettings(LetterGetSettingsRequest r, Sess s) => Get<LetterGetSettingsResult, LetterSettings>(r.UserID ?? s.Uid, r.IsQuick);
        public static object LetterSaveSettings(LetterSaveSettingsRequest r, Sess s) => Save<LetterSaveSettingsResult, LetterSettings>(r.UserID ?? s.Uid, r.Settings, r.Settings.IsQuick);
        public static object EnvelopeGetSettings(EnvelopeGetSettingsRequest r, Sess s) => Get<EnvelopeGetSettingsResult, EnvelopeSettings>(r.UserID ?? s.Uid, r.IsQuick);
        public static object EnvelopeSaveSettings(EnvelopeSaveSettingsRequest r, Sess s) => Save<EnvelopeSaveSettingsResult, EnvelopeSettings>(r.UserID ?? s.Uid, r.Settings, r.Settings.IsQuick);
        public static object LabelGetSettings(LabelGetSettingsRequest r, Sess s) => Get<LabelGetSettingsResult, LabelSettings>(r.UserID ?? s.Uid, r.IsQuick);
        public static object LabelSaveSettings(LabelSaveSettingsRequest r, Sess s) => Save<LabelSaveSettingsResult, LabelSettings>(r.UserID ?? s.Uid, r.Settings, r.Settings.IsQuick);
        public static object FormGetSettings(FormGetSettingsRequest r, Sess s) => Get<FormGetSettingsResult, FormSettings>(r.UserID ?? s.Uid, r.IsQuick);
        public static object FormSaveSettings(FormSaveSettingsRequest r, Sess s) => Save<FormSaveSettingsResult, FormSettings>(r.UserID ?? s.Uid, r.Settings, r.Settings.IsQuick);
        public static object ReportGetSettings(ReportGetSettingsRequest r, Sess s) => Get<ReportGetSettingsResult, ReportSettings>(r.UserID ?? s.Uid, r.IsQuick);
        public static object ReportSaveSettings(ReportSaveSettingsRequest r, Sess s) => Save<ReportSaveSettingsResult, ReportSettings>(r.UserID ?? s.Uid, r.Settings, r.Settings.IsQuick);
    }
}
