# Builds the program and the tests, with the stand-in USB-CUnet library (stubs/usbcunet) beside each.
OUT = src/bin/Debug/net48
TESTS_OUT = tests/bin/Debug/net48
SWITCHES = switches.txt
# -noreset: Xvfb otherwise resets when a client leaves, and Mono's next connection may then fail.
XVFB = xvfb-run -a -s -noreset
export FONTCONFIG_FILE = $(CURDIR)/stubs/fonts/fonts.conf

build:
	dotnet build tests
	gcc -shared -fPIC -Wall -o $(OUT)/libusbcunet.so stubs/usbcunet/usbcunet.c -lpthread
	cp $(OUT)/libusbcunet.so $(TESTS_OUT)/

test: build
	$(XVFB) dotnet test tests --no-build

run: build
	test -f $(SWITCHES) || echo 0000 > $(SWITCHES)
	CUNET_SWITCHES=$(abspath $(SWITCHES)) $(if $(DISPLAY),,$(XVFB)) mono $(OUT)/CunetCUIOSwBox3.exe

.PHONY: build test run
