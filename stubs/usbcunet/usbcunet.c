/*
 * Stand-in for the USB-CUnet adapter's library (usbcunet.dll) and the switch box behind it.
 * No adapter or switch box can be had here: this keeps the box's memory image instead.
 * - The 16 inputs (bit i = address 2576+i) are one hexadecimal word in the text file named by
 *   the environment variable CUNET_SWITCHES, read again at every input read.
 * - The 16 outputs (bit n-2048 = address n) are kept here; each change is printed as one line.
 * Built with gcc into libusbcunet.so beside the program; only the functions the program declares.
 */
#include <pthread.h>
#include <stdio.h>
#include <stdlib.h>

#define FW_VER 1
#define DLL_VER 1

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static unsigned int outputs;
static int running;

static FILE *open_switches(void)
{
    const char *path = getenv("CUNET_SWITCHES");
    return path ? fopen(path, "r") : NULL;
}

static unsigned int read_switches(void)
{
    unsigned int word = 0;
    FILE *f = open_switches();
    if (f) {
        if (fscanf(f, "%x", &word) != 1)
            word = 0;
        fclose(f);
    }
    return word & 0xFFFF;
}

int cunet_usb_open(void)
{
    FILE *f = open_switches();
    if (!f)
        return 0;
    fclose(f);
    return 1;
}

static void set_outputs(unsigned int word)
{
    if (word != outputs) {
        outputs = word;
        printf("outputs %04X\n", outputs);
        fflush(stdout);
    }
}

/* A non-zero first argument resets (outputs off, network stopped); a non-zero second starts. */
int cunet_init(int reset, int start, int stations)
{
    (void)stations;
    pthread_mutex_lock(&lock);
    if (reset) {
        set_outputs(0);
        running = 0;
    }
    if (start)
        running = 1;
    pthread_mutex_unlock(&lock);
    return 0;
}

int cunet_chk_run(void)
{
    pthread_mutex_lock(&lock);
    int run = running;
    pthread_mutex_unlock(&lock);
    return run;
}

int cunet_poke(int address, int value)
{
    (void)address;
    (void)value;
    return 0;
}

int cunet_fw_ver(void) { return FW_VER; }

int cunet_dll_ver(void) { return DLL_VER; }

static int switch_output(int address, int on)
{
    if (address < 2048 || address > 2063)
        return -1;
    pthread_mutex_lock(&lock);
    unsigned int bit = 1u << (address - 2048);
    set_outputs(on ? outputs | bit : outputs & ~bit);
    pthread_mutex_unlock(&lock);
    return 0;
}

int cunet_on(int address) { return switch_output(address, 1); }

int cunet_off(int address) { return switch_output(address, 0); }

/* Reads up to 4 bank bytes from address on, the first in the low byte: 2072/2073 are the
   inputs' low and high bank, 2006/2007 the outputs'; other banks read 0. */
int cunet_in(int address, int bytes)
{
    unsigned int inputs = read_switches(), value = 0;
    pthread_mutex_lock(&lock);
    unsigned int outs = outputs;
    pthread_mutex_unlock(&lock);
    for (int k = 0; k < bytes && k < 4; k++) {
        unsigned int bank = 0;
        switch (address + k) {
        case 2072: bank = inputs & 0xFF; break;
        case 2073: bank = inputs >> 8; break;
        case 2006: bank = outs & 0xFF; break;
        case 2007: bank = outs >> 8; break;
        }
        value |= bank << (8 * k);
    }
    return (int)value;
}
