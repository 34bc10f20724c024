/* Stand-in for the Windows kernel32.dll function GetVolumeInformation, which License.vb
   declares to read the volume serial number behind the machine's public key. Built into
   libkernel32.so and mapped to kernel32.dll by BririMex.dll.config. A Windows root such as
   "c:\" or "\" (Mono's root of "c:") stands for "/"; the serial number is the volume's
   statvfs f_fsid. */
#include <ctype.h>
#include <stdint.h>
#include <sys/statvfs.h>

uint32_t GetVolumeInformation(const char *rootPathName, char *volumeNameBuffer, uint32_t volumeNameSize,
                              uint32_t *volumeSerialNumber, uint32_t *maximumComponentLength,
                              uint32_t *fileSystemFlags, char *fileSystemNameBuffer, uint32_t fileSystemNameSize)
{
    struct statvfs volume;
    const char *path = rootPathName;

    if (path == 0)
        return 0;
    if (isalpha((unsigned char)path[0]) && path[1] == ':')
        path += 2;
    if (path[0] == '\\' || path[0] == '\0')
        path = "/";
    if (statvfs(path, &volume) != 0)
        return 0;
    if (volumeNameBuffer != 0 && volumeNameSize > 0)
        volumeNameBuffer[0] = '\0';
    if (fileSystemNameBuffer != 0 && fileSystemNameSize > 0)
        fileSystemNameBuffer[0] = '\0';
    *volumeSerialNumber = (uint32_t)volume.f_fsid;
    *maximumComponentLength = (uint32_t)volume.f_namemax;
    *fileSystemFlags = (uint32_t)volume.f_flag;
    return 1;
}
