/*
 * Stand-in for the pocket device's system library (coredll.dll). It is not the device: it
 * holds only the two calls MLC2007 makes, doing their work on this Linux machine, and is
 * loaded by Mono as libcoredll.so / libCoredll.so (the names "coredll.dll" and "Coredll").
 */
#include <spawn.h>
#include <stdio.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>

extern char **environ;

/* The device-ID request that Security.Get_ID sends: FILE_DEVICE_HAL, function 21. */
#define IOCTL_HAL_GET_DEVICEID ((0x101 << 16) | (21 << 2))

enum { HEADER_SIZE = 20, PRESET_ID_SIZE = 10, PLATFORM_ID_SIZE = 6 };

static void put_int32(unsigned char *at, int value)
{
    for (int i = 0; i < 4; i++)
        at[i] = (unsigned char)(value >> (8 * i));
}

/* This machine's identity: the hex digits of its machine-id, else its host name. */
static void read_machine_identity(unsigned char *id, int size)
{
    char text[128] = "";
    FILE *file = fopen("/etc/machine-id", "r");
    if (!file)
        file = fopen("/var/lib/dbus/machine-id", "r");
    if (file) {
        if (!fgets(text, sizeof text, file))
            text[0] = '\0';
        fclose(file);
    }
    memset(id, 0, size);
    unsigned int byte;
    int count = 0;
    while (count < size && sscanf(text + 2 * count, "%2x", &byte) == 1)
        id[count++] = (unsigned char)byte;
    if (count < size) {
        gethostname(text, sizeof text - 1);
        for (int i = 0; text[i]; i++)
            id[i % size] ^= (unsigned char)text[i];
    }
}

int KernelIoControl(int code, void *in_buffer, int in_size, unsigned char *out_buffer,
                    int out_size, int *bytes_returned)
{
    const int record_size = HEADER_SIZE + PRESET_ID_SIZE + PLATFORM_ID_SIZE;
    (void)in_buffer;
    (void)in_size;
    if (code != IOCTL_HAL_GET_DEVICEID || out_buffer == NULL || out_size < record_size)
        return 0;
    put_int32(out_buffer, record_size);
    put_int32(out_buffer + 4, HEADER_SIZE);
    put_int32(out_buffer + 8, PRESET_ID_SIZE);
    put_int32(out_buffer + 12, HEADER_SIZE + PRESET_ID_SIZE);
    put_int32(out_buffer + 16, PLATFORM_ID_SIZE);
    read_machine_identity(out_buffer + HEADER_SIZE, PRESET_ID_SIZE + PLATFORM_ID_SIZE);
    if (bytes_returned)
        *bytes_returned = record_size;
    return 1;
}

/*
 * Starts image_name, looked up on PATH, with cmd_line as its one argument, and does not wait for
 * it: a short-lived helper process starts it, so that it leaves no zombie behind when it ends.
 */
int CreateProcess(const char *image_name, const char *cmd_line, void *process_attributes,
                  void *thread_attributes, int inherit_handles, int creation_flags,
                  void *environment, void *current_directory, void *startup_info,
                  void *process_information)
{
    char *argv[] = {(char *)image_name, (char *)cmd_line, NULL};
    pid_t helper, pid;
    int status;
    (void)process_attributes, (void)thread_attributes, (void)inherit_handles;
    (void)creation_flags, (void)environment, (void)current_directory;
    (void)startup_info, (void)process_information;
    if (image_name == NULL || cmd_line == NULL)
        return 0;
    helper = fork();
    if (helper == 0)
        _exit(posix_spawnp(&pid, image_name, NULL, NULL, argv, environ) == 0 ? 0 : 1);
    if (helper < 0 || waitpid(helper, &status, 0) != helper)
        return 0;
    return WIFEXITED(status) && WEXITSTATUS(status) == 0;
}
