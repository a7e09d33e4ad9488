# Builds the program and the tests.
OUT = src/bin/Debug/net48

build:
	dotnet build tests

test: build
	xvfb-run -a dotnet test tests --no-build

run: build
	$(if $(DISPLAY),,xvfb-run -a) mono $(OUT)/CunetCUIOSwBox3.exe

.PHONY: build test run
