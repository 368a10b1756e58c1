-- Dalnorio access-control database (021_DormeRex, settings ST3(159..162) point here): the barrier
-- controller's customers, cards, reservations, barrier states, event log, actions and parameters.
CREATE DATABASE IF NOT EXISTS dalnorio CHARACTER SET utf8mb4;
USE dalnorio;
CREATE TABLE IF NOT EXISTS `customers` (
  `cu_id` INT NOT NULL,
  `cu_firstname` VARCHAR(100) NULL DEFAULT '',
  `cu_lastname` VARCHAR(100) NULL DEFAULT '',
  `cu_zone1` INT NOT NULL DEFAULT 1,
  `cu_zone2` INT NOT NULL DEFAULT 1,
  `cu_zone3` INT NOT NULL DEFAULT 1,
  `cu_recordstatus` VARCHAR(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`cu_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `cards` (
  `cd_card` VARCHAR(50) NOT NULL,
  `cd_cardHex` VARCHAR(50) NOT NULL DEFAULT '',
  `cd_customers_id` INT NOT NULL DEFAULT 0,
  `cd_reservations_id` INT NOT NULL DEFAULT 0,
  `cd_superKey` INT NOT NULL DEFAULT 0,
  `cd_neutral` INT NOT NULL DEFAULT 0,
  `cd_noAntiPassBack` INT NOT NULL DEFAULT 0,
  `cd_active` INT NOT NULL DEFAULT 0,
  `cd_zone` INT NOT NULL DEFAULT 0,
  `cd_zoneinfo` INT NOT NULL DEFAULT 0,
  `cd_status` INT NOT NULL DEFAULT 0,
  `cd_lastChangeOn` DATETIME NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
  `cd_recordstatus` VARCHAR(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`cd_card`),
  KEY (`cd_cardHex`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `reservations` (
  `res_id` INT NOT NULL,
  `res_customers_id` INT NOT NULL DEFAULT 0,
  `res_startDate` DATETIME NULL,
  `res_endDate` DATETIME NULL,
  `res_recordstatus` VARCHAR(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`res_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `status` (
  `st_value` VARCHAR(100) NOT NULL,
  PRIMARY KEY (`st_value`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `actions` (
  `ac_id` INT NOT NULL,
  `ac_description` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`ac_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `events` (
  `ev_id` INT NOT NULL AUTO_INCREMENT,
  `ev_customers_id` INT NOT NULL DEFAULT 0,
  `ev_reservations_id` INT NOT NULL DEFAULT 0,
  `ev_cardHex` VARCHAR(50) NULL DEFAULT '',
  `ev_action_id` INT NOT NULL DEFAULT 0,
  `ev_additionalInformation` VARCHAR(255) NULL DEFAULT '',
  `ev_createdOn` DATETIME NULL DEFAULT CURRENT_TIMESTAMP,
  `ev_type` VARCHAR(20) NULL DEFAULT '',
  `ev_zone` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`ev_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `parameters` (
  `pm_id` INT NOT NULL,
  `pm_key` VARCHAR(100) NULL DEFAULT '',
  `pm_type` VARCHAR(50) NULL DEFAULT '',
  `pm_value1` VARCHAR(255) NULL DEFAULT '',
  `pm_value2` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`pm_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
