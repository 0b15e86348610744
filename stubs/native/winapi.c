/*
 * Stands in for the Windows DLL functions that WelnoVia calls on a job's path (Windows only; under Mono each
 * Declare would throw DllNotFoundException). Built as libwinapi.so by native.targets; the program's config
 * file (a Mono dllmap) sends kernel32, user32 and hhctrl.ocx here.
 *   kernel32: GetSystemDefaultLCID, GetLocaleInfoA, SetLocaleInfoA (the short date format, MYOBODBC
 *             GetCompanyInformation), GetVolumeInformationA (RegNbr CreateLock)
 *   user32:   PostMessageA (the WM_SETTINGCHANGE broadcast after SetLocaleInfoA)
 *   hhctrl.ocx: HtmlHelpA (the help viewer, a host program: a plain stand-in that opens no window)
 * The work is done from this machine: the locale comes from LC_ALL, LC_TIME or LANG, and the volume
 * serial number from the file system that holds the path asked about.
 * Only the arguments the program passes are handled (LCType LOCALE_SSHORTDATE).
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>
#include <sys/stat.h>
#include <sys/statvfs.h>
#include <sys/vfs.h>

#define EXPORT __attribute__((visibility("default")))

#define LOCALE_SYSTEM_DEFAULT 0x0800
#define LOCALE_USER_DEFAULT 0x0400
#define LOCALE_INVARIANT 0x007F
#define LOCALE_NOUSEROVERRIDE 0x80000000u
#define LOCALE_SSHORTDATE 0x1F

/* Windows file system flags */
#define FILE_CASE_SENSITIVE_SEARCH 0x00000001u
#define FILE_CASE_PRESERVED_NAMES 0x00000002u
#define FILE_UNICODE_ON_DISK 0x00000004u
#define FILE_READ_ONLY_VOLUME 0x00080000u

struct locale_entry {
    const char *name;       /* language_TERRITORY as in LANG */
    int32_t lcid;
    const char *short_date; /* Windows short date pattern */
};

/* The locales known here, with the short dates of Mono's own cultures for them. Anything else (C, POSIX, unset or not listed) is the invariant locale, as Mono's
 * own CultureInfo takes it. */
static const struct locale_entry locales[] = {
    { "en_AU", 0x0C09, "d/MM/yyyy" },
    { "en_GB", 0x0809, "dd/MM/yyyy" },
    { "en_NZ", 0x1409, "d/MM/yyyy" },
    { "en_US", 0x0409, "M/d/yyyy" },
};
static const struct locale_entry invariant = { "", LOCALE_INVARIANT, "MM/dd/yyyy" };

/* The short date set by SetLocaleInfoA for the machine's locale at the time (as on Windows, choosing another
 * locale drops it); it lasts as long as the process. */
static char short_date_override[81];
static int32_t short_date_override_lcid;

/* The machine's locale: the first of LC_ALL, LC_TIME, LANG that is set, e.g. "en_AU.UTF-8". */
static const struct locale_entry *machine_locale(void)
{
    const char *vars[] = { "LC_ALL", "LC_TIME", "LANG" };
    const char *value = NULL;
    for (size_t i = 0; i < sizeof vars / sizeof vars[0]; i++) {
        value = getenv(vars[i]);
        if (value != NULL && value[0] != '\0')
            break;
        value = NULL;
    }
    if (value == NULL)
        return &invariant;

    char name[16];
    size_t n = 0;
    for (; value[n] != '\0' && value[n] != '.' && value[n] != '@' && n < sizeof name - 1; n++)
        name[n] = value[n] == '-' ? '_' : value[n];
    name[n] = '\0';

    for (size_t i = 0; i < sizeof locales / sizeof locales[0]; i++) {
        if (strcasecmp(name, locales[i].name) == 0)
            return &locales[i];
    }
    return &invariant;
}

EXPORT int32_t GetSystemDefaultLCID(void)
{
    return machine_locale()->lcid;
}

/* Copies value with its terminating NUL into buf (cch chars); returns the chars copied, the size needed when
 * cch is 0, or 0 when buf is too small. */
static int32_t return_string(const char *value, char *buf, int32_t cch)
{
    int32_t needed = (int32_t)strlen(value) + 1;
    if (cch == 0)
        return needed;
    if (buf == NULL || cch < needed)
        return 0;
    memcpy(buf, value, (size_t)needed);
    return needed;
}

EXPORT int32_t GetLocaleInfoA(int32_t locale, uint32_t lctype, char *lcdata, int32_t cchdata)
{
    const struct locale_entry *machine = machine_locale();
    const struct locale_entry *entry = NULL;
    int is_machine = 0;

    if (locale == LOCALE_SYSTEM_DEFAULT || locale == LOCALE_USER_DEFAULT || locale == 0 || locale == machine->lcid) {
        entry = machine;
        is_machine = 1;
    } else if (locale == LOCALE_INVARIANT) {
        entry = &invariant;
    } else {
        for (size_t i = 0; i < sizeof locales / sizeof locales[0]; i++) {
            if (locales[i].lcid == locale)
                entry = &locales[i];
        }
    }
    if (entry == NULL)
        return 0;

    int use_override = is_machine && !(lctype & LOCALE_NOUSEROVERRIDE);
    switch (lctype & ~LOCALE_NOUSEROVERRIDE) {
    case LOCALE_SSHORTDATE:
        if (use_override && short_date_override[0] != '\0' && short_date_override_lcid == machine->lcid)
            return return_string(short_date_override, lcdata, cchdata);
        return return_string(entry->short_date, lcdata, cchdata);
    default:
        return 0;
    }
}

EXPORT int32_t SetLocaleInfoA(int32_t locale, uint32_t lctype, const char *lcdata)
{
    (void)locale; /* as on Windows, the change is to the user's own locale */
    if (lcdata == NULL)
        return 0;
    switch (lctype) {
    case LOCALE_SSHORTDATE:
        if (strlen(lcdata) >= sizeof short_date_override)
            return 0;
        strcpy(short_date_override, lcdata);
        short_date_override_lcid = machine_locale()->lcid;
        return 1;
    default:
        return 0;
    }
}

EXPORT int32_t PostMessageA(int32_t hwnd, int32_t msg, int32_t wparam, int32_t *lparam)
{
    (void)hwnd; (void)msg; (void)wparam; (void)lparam;
    /* No window here takes messages; the message is posted to none, which succeeds. */
    return 1;
}

static const char *file_system_name(long magic)
{
    switch ((unsigned long)magic) {
    case 0xEF53: return "ext4";
    case 0x58465342: return "xfs";
    case 0x9123683E: return "btrfs";
    case 0x794C7630: return "overlay";
    case 0x01021994: return "tmpfs";
    case 0x6969: return "nfs";
    case 0x65735546: return "fuse";
    case 0x4D44: return "vfat";
    case 0x5346544E: return "ntfs";
    default: return "unknown";
    }
}

static void copy_out(char *buf, uint32_t size, const char *value)
{
    if (buf == NULL || size == 0)
        return;
    strncpy(buf, value, size - 1);
    buf[size - 1] = '\0';
}

EXPORT int32_t GetVolumeInformationA(const char *root, char *volume_name, uint32_t volume_name_size,
                                     uint32_t *serial, uint32_t *max_component, uint32_t *fs_flags,
                                     char *fs_name, uint32_t fs_name_size)
{
    /* A drive root such as "C:\" is the disk of this machine's root file system (as MONO_IOMAP takes drive
     * letters); any other path is taken as it is, with backslashes as slashes. */
    char path[4096] = "/";
    if (root != NULL && root[0] != '\0' && !(isalpha((unsigned char)root[0]) && root[1] == ':')) {
        strncpy(path, root, sizeof path - 1);
        path[sizeof path - 1] = '\0';
        for (char *p = path; *p; p++)
            if (*p == '\\')
                *p = '/';
    }

    struct statvfs vfs;
    struct statfs fs;
    struct stat st;
    if (statvfs(path, &vfs) != 0 || statfs(path, &fs) != 0 || stat(path, &st) != 0)
        return 0;

    if (serial != NULL) {
        uint64_t id = (uint64_t)vfs.f_fsid;
        if (id == 0)
            id = (uint64_t)st.st_dev;
        *serial = (uint32_t)(id ^ (id >> 32));
    }
    if (max_component != NULL)
        *max_component = (uint32_t)vfs.f_namemax;
    if (fs_flags != NULL)
        *fs_flags = FILE_CASE_SENSITIVE_SEARCH | FILE_CASE_PRESERVED_NAMES | FILE_UNICODE_ON_DISK |
                    ((vfs.f_flag & ST_RDONLY) ? FILE_READ_ONLY_VOLUME : 0);
    copy_out(volume_name, volume_name_size, ""); /* Linux file systems keep no label that this call can read */
    copy_out(fs_name, fs_name_size, file_system_name((long)fs.f_type));
    return 1;
}

EXPORT int32_t HtmlHelpA(int32_t hwnd_caller, const char *file, int32_t command, int32_t data)
{
    (void)hwnd_caller; (void)file; (void)command; (void)data;
    /* The help viewer is a host program that is not here: no window is opened, so the handle is 0. */
    return 0;
}
