/* Stands in for kernel32.dll's GetVolumeInformationA, which AntiCopy (as GetVolumeSerialNumber)
 * and FrmMain Declare. The serial is read from this machine: /etc/machine-id folded to 32 bits
 * (the host id when there is none), so it stays the same across runs. The other outputs
 * describe the root file system. Mapped by <dllmap> in App.config. */
#include <mntent.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>

static void machine_serial(unsigned *serial)
{
    static const char *files[] = { "/etc/machine-id", "/var/lib/dbus/machine-id" };
    char id[64];
    unsigned i, word, s = 0;
    FILE *f;

    for (i = 0; i < 2; i++) {
        if (!(f = fopen(files[i], "r"))) continue;
        if (fscanf(f, "%63s", id) == 1 && strlen(id) >= 32) {
            fclose(f);
            for (s = 0, i = 0; i < 32; i += 8) {
                sscanf(id + i, "%8x", &word);
                s ^= word;
            }
            *serial = s;
            return;
        }
        fclose(f);
    }
    *serial = (unsigned)gethostid();
}

static void root_fs_type(char *out, unsigned size)
{
    struct mntent *m;
    const char *type = "unknown";
    FILE *f = setmntent("/proc/self/mounts", "r");
    while (f && (m = getmntent(f)))
        if (!strcmp(m->mnt_dir, "/")) { snprintf(out, size, "%s", m->mnt_type); type = NULL; }
    if (f) endmntent(f);
    if (type) snprintf(out, size, "%s", type);
}

int GetVolumeInformationA(const char *lpRootPathName, char *lpVolumeNameBuffer,
                          unsigned nVolumeNameSize, unsigned *lpVolumeSerialNumber,
                          unsigned *lpMaximumComponentLength, unsigned *lpFileSystemFlags,
                          char *lpFileSystemNameBuffer, unsigned nFileSystemNameSize)
{
    (void)lpRootPathName;
    if (lpVolumeNameBuffer && nVolumeNameSize) *lpVolumeNameBuffer = 0;
    if (lpVolumeSerialNumber) machine_serial(lpVolumeSerialNumber);
    if (lpMaximumComponentLength) *lpMaximumComponentLength = 255;
    /* FILE_CASE_SENSITIVE_SEARCH | FILE_CASE_PRESERVED_NAMES | FILE_UNICODE_ON_DISK */
    if (lpFileSystemFlags) *lpFileSystemFlags = 0x7;
    if (lpFileSystemNameBuffer && nFileSystemNameSize)
        root_fs_type(lpFileSystemNameBuffer, nFileSystemNameSize);
    return 1;
}
