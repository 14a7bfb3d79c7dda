"""Stand-in for the board's firmware-update side (part 008's counterpart, a device): the running
application's NVC/NVS commands and the bootloader it restarts into, with the flash memory that
keeps what was written. controller.py loads it with ``--board NAME`` and hands it every
NUL-terminated message from the host (see the hook in controller.py's docstring).

    python3 controller.py --board NAME [--silent] [--corrupt]

  --silent   the board never answers (the updater times out)
  --corrupt  one character of the stored image is changed after a write (verify then fails)

Commands (host text + NUL, replies text + NUL):
  application:  NVC NovaFW -> NVR <board>;  NVS NovaFW -> restart into the bootloader: the port
                goes away and comes back after about a second
  bootloader:   NVC NovaFW -> LDR 0;  INFO -> INFO <cpu> <version>;  erase -> ERASE 0, DONE 0;
                write -> WRITE 0 <size>, then chunks of .mot lines joined by "\\n", ACK 0 after each
                one, DONE 0 after the one holding the end record (S7/S8/S9);  verify -> VERIFY 0
                <size>, then the same chunks, compared with what was written: DONE 0 or DONE 6;
                cpl -> CPL 0 (the new firmware runs: back to the application)
  anything else -> NG
"""
import argparse
import sys

CPU = "MCU"
VERSION = "1.00"
CHUNK = 256        # chunk size offered in the WRITE/VERIFY reply
RESTART = 1.0      # seconds the port is away during the restart into the bootloader


class Bootloader:
    def __init__(self, device, board):
        options, _ = Bootloader.parser().parse_known_args(sys.argv[1:])
        self.device = device
        self.board = board
        self.silent = options.silent
        self.corrupt = options.corrupt
        self.loader = False     # False: application running, True: bootloader
        self.flash = []         # the stored image: the .mot lines written
        self.phase = None       # "write" or "verify" while chunks come in
        self.received = []

    @staticmethod
    def parser():
        parser = argparse.ArgumentParser(add_help=False)
        parser.add_argument("--silent", action="store_true")
        parser.add_argument("--corrupt", action="store_true")
        return parser

    def on_message(self, text):
        if self.silent:
            return
        if self.phase:
            self.chunk(text.split("\n"))
        elif text == "NVC NovaFW":
            self.device.send("LDR 0" if self.loader else "NVR " + self.board)
        elif text == "NVS NovaFW" and not self.loader:
            self.device.drop_port()
            self.device.call_later(RESTART, self.restarted)
        elif not self.loader:
            self.device.send("NG")
        elif text == "INFO":
            self.device.send("INFO %s %s" % (CPU, VERSION))
        elif text == "erase":
            self.flash = []
            self.device.send("ERASE 0")
            self.device.send("DONE 0")
        elif text in ("write", "verify"):
            if text == "write":
                self.flash = []
            self.phase = text
            self.received = []
            self.device.send("%s 0 %d" % (text.upper(), CHUNK))
        elif text == "cpl":
            self.loader = False
            self.device.send("CPL 0")
        else:
            self.device.send("NG")

    def restarted(self):
        self.loader = True
        self.device.restore_port()

    def chunk(self, lines):
        self.received += lines
        if not any(line[:2] in ("S7", "S8", "S9") for line in lines):
            self.device.send("ACK 0")
            return
        if self.phase == "write":
            self.flash = self.received
            if self.corrupt and self.flash:
                first = self.flash[0]
                self.flash[0] = first[:-1] + ("0" if first[-1:] != "0" else "1")
            self.device.send("DONE 0")
        else:
            self.device.send("DONE 0" if self.received == self.flash else "DONE 6")
        self.phase = None
